Namespace EvraNo

    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
    Public Class B2B6DataProjectGeneratedPreparedSIKBLabOrder

        ''' <summary>
        ''' XmlSerializer writes public read/write properties in declaration order, so reordering
        ''' the properties below changes the order of the child elements in the saved project XML.
        ''' </summary>
        Private IDOpdrachtField As String

        Private SikbVersionField As String

        Private LabField As String

        Private MatrixField As String

        Private LabCustomerCodeField As String

        Private TransportNumberField As String

        ''' <summary>
        ''' Kept as text rather than a Boolean, so whatever string the project XML holds is read
        ''' back and written out unchanged.
        ''' </summary>
        Private ReportAllVeldMonstersBarcodesField As String

        ''' <summary>
        ''' Serialized inside a wrapper element named after the property, with one Analysemonster
        ''' child per entry. When the array is Nothing, the wrapper element is left out of the saved
        ''' XML.
        ''' </summary>
        Private AnalysemonstersField() As B2B6DataProjectGeneratedPreparedSIKBLabOrderAnalysemonster

        ''' <summary>
        ''' Because of XmlAttributeAttribute, this is written as an attribute on the order element
        ''' rather than as a child element. When the attribute is missing from the file, the value
        ''' stays 0.
        ''' </summary>
        Private idField As Integer

        ''' <summary>
        ''' Also an attribute, and kept as a string, so no date parsing or culture conversion
        ''' happens during save or load.
        ''' </summary>
        Private IdCreationDateField As String

        ''' <summary>
        ''' Also an attribute. Like the other string members, a Nothing value is simply left out of
        ''' the XML.
        ''' </summary>
        Private SavedInB2SFileField As String

        '''<remarks/>
        Public Property IDOpdracht() As String
            Get
                Return Me.IDOpdrachtField
            End Get
            Set
                Me.IDOpdrachtField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SikbVersion() As String
            Get
                Return Me.SikbVersionField
            End Get
            Set
                Me.SikbVersionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Lab() As String
            Get
                Return Me.LabField
            End Get
            Set
                Me.LabField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Matrix() As String
            Get
                Return Me.MatrixField
            End Get
            Set
                Me.MatrixField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LabCustomerCode() As String
            Get
                Return Me.LabCustomerCodeField
            End Get
            Set
                Me.LabCustomerCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property TransportNumber() As String
            Get
                Return Me.TransportNumberField
            End Get
            Set
                Me.TransportNumberField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ReportAllVeldMonstersBarcodes() As String
            Get
                Return Me.ReportAllVeldMonstersBarcodesField
            End Get
            Set
                Me.ReportAllVeldMonstersBarcodesField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Analysemonster", IsNullable:=False)> _
        Public Property Analysemonsters() As B2B6DataProjectGeneratedPreparedSIKBLabOrderAnalysemonster()
            Get
                Return Me.AnalysemonstersField
            End Get
            Set
                Me.AnalysemonstersField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                ' Setting this has no side effects. Unlike the list-editing methods of the
                ' measurement classes, changing any property of an order here leaves the shared
                ' data-changed flag untouched.
                Me.idField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property IdCreationDate() As String
            Get
                Return Me.IdCreationDateField
            End Get
            Set
                Me.IdCreationDateField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property SavedInB2SFile() As String
            Get
                Return Me.SavedInB2SFileField
            End Get
            Set
                Me.SavedInB2SFileField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
    Public Class B2B6DataProjectGeneratedPreparedSIKBLabOrderAnalysemonster

        ''' <summary>
        ''' These are the child fields of each Analysemonster element, written in this order.
        ''' </summary>
        Private IDAnlmonsField As String

        Private AnlmonsField As String

        Private CertificatField As String

        ''' <summary>
        ''' Because of the XmlElementAttribute on the property, each barcode is written as its own
        ''' Barcode element directly inside Analysemonster, with no wrapper. A Nothing array writes
        ''' no Barcode elements, and an empty string still produces an element.
        ''' </summary>
        Private BarcodeField() As String

        '''<remarks/>
        Public Property IDAnlmons() As String
            Get
                Return Me.IDAnlmonsField
            End Get
            Set
                Me.IDAnlmonsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Anlmons() As String
            Get
                Return Me.AnlmonsField
            End Get
            Set
                Me.AnlmonsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Certificat() As String
            Get
                Return Me.CertificatField
            End Get
            Set
                Me.CertificatField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Barcode")> _
        Public Property Barcode() As String()
            Get
                Return Me.BarcodeField
            End Get
            Set
                Me.BarcodeField = value
            End Set
        End Property
    End Class
End Namespace

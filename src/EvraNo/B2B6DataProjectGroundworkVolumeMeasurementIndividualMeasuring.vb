Namespace EvraNo
    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
    Public Class B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

        ''' <summary>
        ''' The parent's add method fills these sampler fields when they hold the values it compares
        ''' against. Otherwise they keep whatever the caller set.
        ''' </summary>
        Private _Sampletaker1 As String

        Private _CompanySampletaker1 As String

        Private _CertificatesSampletaker1 As String

        Private _Sampletaker2 As String

        Private _CompanySampletaker2 As String

        Private _CertificatesSampletaker2 As String

        ''' <summary>
        ''' The reading values are kept as text, so no number parsing or rounding happens on save or
        ''' load.
        ''' </summary>
        Private _Groundlevel As String

        Private _Angle As String

        ''' <summary>
        ''' LowerThread and UpperThread are separate strings, and this class does not relate or
        ''' compare them.
        ''' </summary>
        Private _LowerThread As String

        Private _UpperThread As String

        ''' <summary>
        ''' Written as an XML attribute on the IndividualMeasuring element. It stays 0 unless the
        ''' caller sets it or it is read from the file.
        ''' </summary>
        Private _ID As Integer

        ''' <summary>
        ''' Also an attribute. The parent's AddIndividualVolumeMeasuring overwrites it with the
        ''' current time when the reading is added.
        ''' </summary>
        Private _IdCreationDate As String

        ''' <remarks/>
        Public Property Sampletaker1() As String
            Get
                Return Me._Sampletaker1
            End Get
            Set(ByVal value As String)
                Me._Sampletaker1 = value
            End Set
        End Property

        ''' <remarks/>
        Public Property CompanySampletaker1() As String
            Get
                Return Me._CompanySampletaker1
            End Get
            Set(ByVal value As String)
                Me._CompanySampletaker1 = value
            End Set
        End Property

        ''' <remarks/>
        Public Property CertificatesSampletaker1() As String
            Get
                Return Me._CertificatesSampletaker1
            End Get
            Set(ByVal value As String)
                Me._CertificatesSampletaker1 = value
            End Set
        End Property

        ''' <remarks/>
        Public Property Sampletaker2() As String
            Get
                Return Me._Sampletaker2
            End Get
            Set(ByVal value As String)
                Me._Sampletaker2 = value
            End Set
        End Property

        ''' <remarks/>
        Public Property CompanySampletaker2() As String
            Get
                Return Me._CompanySampletaker2
            End Get
            Set(ByVal value As String)
                Me._CompanySampletaker2 = value
            End Set
        End Property

        ''' <remarks/>
        Public Property CertificatesSampletaker2() As String
            Get
                Return Me._CertificatesSampletaker2
            End Get
            Set(ByVal value As String)
                Me._CertificatesSampletaker2 = value
            End Set
        End Property

        ''' <remarks/>
        Public Property Groundlevel() As String
            Get
                Return Me._Groundlevel
            End Get
            Set(ByVal value As String)
                Me._Groundlevel = value
            End Set
        End Property

        ''' <remarks/>
        Public Property Angle() As String
            Get
                Return Me._Angle
            End Get
            Set(ByVal value As String)
                Me._Angle = value
            End Set
        End Property

        ''' <remarks/>
        Public Property LowerThread() As String
            Get
                Return Me._LowerThread
            End Get
            Set(ByVal value As String)
                Me._LowerThread = value
            End Set
        End Property

        ''' <remarks/>
        Public Property UpperThread() As String
            Get
                Return Me._UpperThread
            End Get
            Set(ByVal value As String)
                Me._UpperThread = value
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Integer)
                ' Setting any property here leaves the shared data-changed flag alone. The
                ' parent's add and delete methods are the ones that mark it.
                Me._ID = value
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property IdCreationDate() As String
            Get
                Return Me._IdCreationDate
            End Get
            Set(ByVal value As String)
                Me._IdCreationDate = value
            End Set
        End Property
    End Class
End Namespace

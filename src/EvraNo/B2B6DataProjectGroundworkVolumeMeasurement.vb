Imports System.Xml.Serialization

Namespace EvraNo
    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
    Public Class B2B6DataProjectGroundworkVolumeMeasurement

        ''' <summary>
        ''' These sampler details belong to the whole volume measurement and are stored separately
        ''' from the copies each individual measuring carries.
        ''' </summary>
        Private _Sampletaker1 As String

        Private _CompanySampletaker1 As String

        Private _CertificatesSampletaker1 As String

        Private _Sampletaker2 As String

        Private _CompanySampletaker2 As String

        Private _CertificatesSampletaker2 As String

        ''' <summary>
        ''' The name, north direction and angle unit are free text, and nothing in this class
        ''' converts or validates them.
        ''' </summary>
        Private _VolumeName As String

        Private _NorthDirection As String

        Private _AngleUnit As String

        ''' <summary>
        ''' Filled and emptied through the two methods below, which leave it Nothing rather than an
        ''' empty array. A volume measurement without readings therefore writes no
        ''' IndividualMeasurings element.
        ''' </summary>
        Private _IndividualMeasurings() As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

        Private _ID As Integer

        Private _IdCreationDate As String

        ''' <summary>
        ''' Serialized as an attribute alongside ID and IdCreationDate. The methods here neither
        ''' read nor change it.
        ''' </summary>
        Private _handheldEditLock As String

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
        Public Property VolumeName() As String
            Get
                Return Me._VolumeName
            End Get
            Set(ByVal value As String)
                Me._VolumeName = value
            End Set
        End Property

        ''' <remarks/>
        Public Property NorthDirection() As String
            Get
                Return Me._NorthDirection
            End Get
            Set(ByVal value As String)
                Me._NorthDirection = value
            End Set
        End Property

        ''' <remarks/>
        Public Property AngleUnit() As String
            Get
                Return Me._AngleUnit
            End Get
            Set(ByVal value As String)
                Me._AngleUnit = value
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("IndividualMeasuring", IsNullable:=False)> _
        Public Property IndividualMeasurings() As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring()
            Get
                Return Me._IndividualMeasurings
            End Get
            Set(ByVal value As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring())
                Me._IndividualMeasurings = value
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Integer)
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

        ''' <remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property HandheldEditLock() As String
            Get
                Return Me._handheldEditLock
            End Get
            Set(ByVal value As String)
                Me._handheldEditLock = value
            End Set
        End Property

        ''' <summary>
        ''' Stamps the reading with the current time, fills placeholder sampler fields from the
        ''' shared sampler table, appends the reading to the list and, if requested, marks the
        ''' project as changed.
        ''' </summary>
        Public Sub AddIndividualVolumeMeasuring(ByVal IndMeas As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring, ByVal blnDataChange As Boolean)
            If IndMeas IsNot Nothing Then
                ' Any IdCreationDate the caller already set is overwritten here with the current time
                ' to the second, formatted by the shared helper.
                IndMeas.IdCreationDate = [Shared].DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
                ' When sampler 1 still equals the decoded comparison value, the name, company and
                ' certificates are copied from row 1, columns 1 to 3, of the shared sampler table.
                If IndMeas.Sampletaker1 = [Shared].StringDecoder3.DecodeString(490695052) Then
                    IndMeas.Sampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 1)
                    IndMeas.CompanySampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 2)
                    IndMeas.CertificatesSampletaker1 = [Shared].SharedState.strMonsternemersArray(1, 3)
                End If

                ' Sampler 2 is filled from row 2 only when both tests hold: its name equals one
                ' decoded value, and row 11, column 1 of the table equals another. Because And
                ' evaluates both sides, both lookups run every time.
                If IndMeas.Sampletaker2 = Resources.CharTable.Decrypt(1261222980) And [Shared].SharedState.strMonsternemersArray(11, 1) = [Shared].StringDecoder.Decode(490695049) Then
                    IndMeas.Sampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 1)
                    IndMeas.CompanySampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 2)
                    IndMeas.CertificatesSampletaker2 = [Shared].SharedState.strMonsternemersArray(2, 3)
                End If
            End If

            ' This follows the same growth rule as the GPS list. The first reading creates a
            ' one-element array, and each later reading resizes the array by one and appends. For
            ' example, a list of 2 becomes indices 0 to 2, with the new reading at index 2.
            If IndividualMeasurings Is Nothing Then
                ReDim IndividualMeasurings(0)
            Else
                ReDim Preserve IndividualMeasurings(UBound(IndividualMeasurings) + 1)
            End If

            IndividualMeasurings(UBound(IndividualMeasurings)) = IndMeas

            ' MarkDataChanged runs only when the caller passes True and the shared flag is still
            ' False, so it is skipped once the project is already marked.
            If [Shared].SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                [Shared].DrillingHelpers.MarkDataChanged()
            Else
                Exit Sub
            End If

        End Sub

        ''' <summary>
        ''' Removes IndMeas by reference identity and keeps the order of the remaining readings.
        ''' Every occurrence of that same object is dropped, while copies with equal values stay.
        ''' </summary>
        Public Sub DeleteIndividualVolumeMeasurement(ByVal IndMeas As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring, ByVal blnDataChange As Boolean)

            If IndMeas Is Nothing Then
                Exit Sub
            End If

            ' With no list there is nothing to remove, so the method returns without marking the
            ' project as changed.
            If IndividualMeasurings Is Nothing Then
                Exit Sub
            End If

            ' Where followed by ToArray builds a new array, so code that still holds the old array
            ' also still sees the removed reading. For example, readings R1, R2 and R3 with
            ' IndMeas R2 leave R1 and R3.
            IndividualMeasurings = IndividualMeasurings.Where(Function(temp) temp IsNot IndMeas).ToArray()
            ' An emptied list is stored as Nothing, so the add method's first-item branch runs
            ' next time and the XML leaves the element out.
            If IndividualMeasurings.Length = 0 Then
                IndividualMeasurings = Nothing
            End If

            ' As in the GPS delete method, the flag is set even when IndMeas was not in the list.
            If [Shared].SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                [Shared].DrillingHelpers.MarkDataChanged()
            Else : Exit Sub
            End If

        End Sub

    End Class
End Namespace

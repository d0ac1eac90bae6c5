Imports System.Xml.Serialization

Namespace EvraNo
    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
    Public Class B2B6DataProjectGPSSeriesMeasurement

        ''' <summary>
        ''' The name, company and certificates of sampler 1 are stored as three separate strings,
        ''' and the sampler 2 fields below mirror them.
        ''' </summary>
        Private _Sampletaker1 As String

        Private _CompanySampletaker1 As String

        Private _CertificatesSampletaker1 As String

        Private _Sampletaker2 As String

        Private _CompanySampletaker2 As String

        Private _CertificatesSampletaker2 As String

        ''' <summary>
        ''' Series-level settings are kept as free text, and this class applies no validation or
        ''' parsing to them.
        ''' </summary>
        Private _GPSSeriesMeasurementName As String

        Private _GPSCalibrationPointID As String

        ''' <summary>
        ''' GPSSeriesType and GPSMeasurementPointType are plain strings, and nothing here restricts
        ''' them to a fixed set of values.
        ''' </summary>
        Private _GPSSeriesType As String

        Private _GPSMeasurementPointType As String

        ''' <summary>
        ''' The start and end times are strings, so the code that fills them decides their format.
        ''' </summary>
        Private _GPSValidationMeasuringStartTime As String

        Private _GPSValidationMeasuringEndTime As String

        ''' <summary>
        ''' These six fields hold the calibration point as measured at the start and at the end of
        ''' the series. Because they are strings, the XML holds exactly what was set, and no number
        ''' formatting is applied on save.
        ''' </summary>
        Private _GPSCalibrationPointStartMeasuredLattitude As String

        Private _GPSCalibrationPointStartMeasuredLongitude As String

        Private _GPSCalibrationPointStartMeasuredAltitude As String

        Private _GPSCalibrationPointEndMeasuredLattitude As String

        Private _GPSCalibrationPointEndMeasuredLongitude As String

        Private _GPSCalibrationPointEndMeasuredAltitude As String

        ''' <summary>
        ''' This list changes only through the add and delete methods below or when a whole array is
        ''' assigned. After either method it is Nothing or holds at least one point, so a series
        ''' without points writes no GPSMeasuringPoints element.
        ''' </summary>
        Private _GPSMeasuringPoints() As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint

        ''' <summary>
        ''' ID and IdCreationDate are written as attributes of the series element. The methods in
        ''' this class never assign them.
        ''' </summary>
        Private _ID As Integer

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
        Public Property GPSSeriesMeasurementName() As String
            Get
                Return Me._GPSSeriesMeasurementName
            End Get
            Set(ByVal value As String)
                Me._GPSSeriesMeasurementName = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSCalibrationPointID() As String
            Get
                Return Me._GPSCalibrationPointID
            End Get
            Set(ByVal value As String)
                Me._GPSCalibrationPointID = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSSeriesType() As String
            Get
                Return Me._GPSSeriesType
            End Get
            Set(ByVal value As String)
                Me._GPSSeriesType = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSMeasurementPointType() As String
            Get
                Return Me._GPSMeasurementPointType
            End Get
            Set(ByVal value As String)
                Me._GPSMeasurementPointType = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSValidationMeasuringStartTime() As String
            Get
                Return Me._GPSValidationMeasuringStartTime
            End Get
            Set(ByVal value As String)
                Me._GPSValidationMeasuringStartTime = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSValidationMeasuringEndTime() As String
            Get
                Return Me._GPSValidationMeasuringEndTime
            End Get
            Set(ByVal value As String)
                Me._GPSValidationMeasuringEndTime = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSCalibrationPointStartMeasuredLattitude() As String
            Get
                Return Me._GPSCalibrationPointStartMeasuredLattitude
            End Get
            Set(ByVal value As String)
                Me._GPSCalibrationPointStartMeasuredLattitude = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSCalibrationPointStartMeasuredLongitude() As String
            Get
                Return Me._GPSCalibrationPointStartMeasuredLongitude
            End Get
            Set(ByVal value As String)
                Me._GPSCalibrationPointStartMeasuredLongitude = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSCalibrationPointStartMeasuredAltitude() As String
            Get
                Return Me._GPSCalibrationPointStartMeasuredAltitude
            End Get
            Set(ByVal value As String)
                Me._GPSCalibrationPointStartMeasuredAltitude = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSCalibrationPointEndMeasuredLattitude() As String
            Get
                Return Me._GPSCalibrationPointEndMeasuredLattitude
            End Get
            Set(ByVal value As String)
                Me._GPSCalibrationPointEndMeasuredLattitude = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSCalibrationPointEndMeasuredLongitude() As String
            Get
                Return Me._GPSCalibrationPointEndMeasuredLongitude
            End Get
            Set(ByVal value As String)
                Me._GPSCalibrationPointEndMeasuredLongitude = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSCalibrationPointEndMeasuredAltitude() As String
            Get
                Return Me._GPSCalibrationPointEndMeasuredAltitude
            End Get
            Set(ByVal value As String)
                Me._GPSCalibrationPointEndMeasuredAltitude = value
            End Set
        End Property

        ''' <remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("GPSMeasuringPoint", IsNullable:=False)> _
        Public Property GPSMeasuringPoints() As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint()
            Get
                Return Me._GPSMeasuringPoints
            End Get
            Set(ByVal value As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint())
                Me._GPSMeasuringPoints = value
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

        ''' <summary>
        ''' Appends mPoint as the last measuring point. ReDim Preserve allocates a new array one
        ''' slot longer and copies the old entries, so each call takes time in proportion to the
        ''' current count. The reference is stored as given, without being copied or checked for
        ''' Nothing.
        ''' </summary>
        Public Sub AddGPSMeasuringPoint(ByVal mPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint, ByVal blnDataChange As Boolean)
            ' When there are no points yet, ReDim (0) creates a one-element array for the first
            ' point.
            If GPSMeasuringPoints Is Nothing Then
                ReDim GPSMeasuringPoints(0)
            Else
                ' For example, three points have UBound 2, so the array is resized to indices 0 to
                ' 3 and the new point is stored at index 3 on the next line.
                ReDim Preserve GPSMeasuringPoints(UBound(GPSMeasuringPoints) + 1)
            End If
            GPSMeasuringPoints(UBound(GPSMeasuringPoints)) = mPoint

            ' MarkDataChanged is called only when the caller passes True and the shared flag is
            ' still False, so it is skipped while the flag is already set. Passing False adds the
            ' point without touching the flag.
            If [Shared].SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                [Shared].DrillingHelpers.MarkDataChanged()
            Else
                Exit Sub
            End If

        End Sub

        ''' <summary>
        ''' Removes measPoint by reference identity (Is), so only that exact object is removed. A
        ''' different point object with equal values stays, and if the same object appears twice,
        ''' both occurrences are dropped. Building a new array keeps the remaining points in their
        ''' original order.
        ''' </summary>
        Public Sub DeleteGPSMeasuringPoint(ByVal measPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint, ByVal blnDataChange As Boolean)
            Dim i As Integer
            ' A Nothing argument returns at once, before the list or the changed flag is touched.
            If measPoint Is Nothing OrElse GPSMeasuringPoints Is Nothing Then
                Exit Sub
            End If
            Dim newMeasuringPoints As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint() = Nothing

            ' For example, with points A, B and C and measPoint B, A starts the new array at index
            ' 0, B is skipped, and C is appended at index 1, leaving A and C.
            For i = 0 To (GPSMeasuringPoints.Length - 1) Step 1
                If GPSMeasuringPoints(i) Is measPoint Then
                    'Do nothing
                Else
                    If newMeasuringPoints Is Nothing Then
                        ReDim newMeasuringPoints(0)
                        newMeasuringPoints(0) = GPSMeasuringPoints(i)
                    Else
                        ReDim Preserve newMeasuringPoints(UBound(newMeasuringPoints) + 1)
                        newMeasuringPoints(UBound(newMeasuringPoints)) = GPSMeasuringPoints(i)
                    End If
                End If
            Next

            ' When every entry matched, newMeasuringPoints is never allocated and stays Nothing,
            ' which removes the list from the series entirely.
            GPSMeasuringPoints = newMeasuringPoints
            If GPSMeasuringPoints IsNot Nothing AndAlso GPSMeasuringPoints.Length = 0 Then
                GPSMeasuringPoints = Nothing
            End If

            ' This check does not depend on whether anything was removed, so the flag is set even
            ' when measPoint was not in the list.
            If [Shared].SharedState.blnCurrentDataChanged = False And blnDataChange = True Then
                [Shared].DrillingHelpers.MarkDataChanged()
            Else
                Exit Sub
            End If
        End Sub

    End Class

    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True)> _
    Public Class B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint

        ''' <summary>
        ''' Each measuring point keeps its own name, time and coordinates as text. They are not
        ''' compared with the calibration values of the parent series.
        ''' </summary>
        Private _GPSMeasuringPointName As String

        Private _GPSMeasuringTime As String

        Private _Lattitude As String

        Private _Longitude As String

        Private _Altitude As String

        ''' <summary>
        ''' Written as an attribute on the GPSMeasuringPoint element. AddGPSMeasuringPoint does not
        ''' assign it, so it keeps whatever value the caller set.
        ''' </summary>
        Private _ID As Integer

        ''' <remarks/>
        Public Property GPSMeasuringPointName() As String
            Get
                Return Me._GPSMeasuringPointName
            End Get
            Set(ByVal value As String)
                Me._GPSMeasuringPointName = value
            End Set
        End Property

        ''' <remarks/>
        Public Property GPSMeasuringTime() As String
            Get
                Return Me._GPSMeasuringTime
            End Get
            Set(ByVal value As String)
                Me._GPSMeasuringTime = value
            End Set
        End Property

        ''' <remarks/>
        Public Property Lattitude() As String
            Get
                Return Me._Lattitude
            End Get
            Set(ByVal value As String)
                Me._Lattitude = value
            End Set
        End Property

        ''' <remarks/>
        Public Property Longitude() As String
            Get
                Return Me._Longitude
            End Get
            Set(ByVal value As String)
                Me._Longitude = value
            End Set
        End Property

        ''' <remarks/>
        Public Property Altitude() As String
            Get
                Return Me._Altitude
            End Get
            Set(ByVal value As String)
                Me._Altitude = value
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
    End Class
End Namespace

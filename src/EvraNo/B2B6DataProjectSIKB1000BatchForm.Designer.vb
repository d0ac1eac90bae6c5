Imports System

Namespace EvraNo
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=true)>  _
    Partial Public Class B2B6DataProjectSIKB1000BatchForm
        
        Private startTimeField As String
        
        Private sampletaker1Field As String
        
        Private companySampletaker1Field As String
        
        Private certificatesSampletaker1Field As String
        
        Private sampletaker2Field As String
        
        Private companySampletaker2Field As String
        
        Private certificatesSampletaker2Field As String
        
        Private endTimeField As String
        
        Private signatureProjectLeaderField As String
        
        Private signDateProjectLeaderField As String
        
        Private signatureSampleTaker1Field As String
        
        Private signDateSampleTaker1Field As String
        
        Private grabbingsCalculationMethodField As String
        
        Private userDefinedNumberOfGrabbingsField As String
        
        Private batchSubSectionsField() As B2B6DataProjectSIKB1000BatchFormBatchSubSection
        
        Private sieveTestField As B2B6DataProjectSIKB1000BatchFormSieveTest
        
        Private definitionField As B2B6DataProjectSIKB1000BatchFormDefinition
        
        Private mixedInAdditionsField() As B2B6DataProjectSIKB1000BatchFormMixedInAddition
        
        Private asbestosInformationField As B2B6DataProjectSIKB1000BatchFormAsbestosInformation
        
        Private grabbingVerificationPerformedField As String
        
        Private samplesField() As B2B6DataProjectSIKB1000BatchFormSample
        
        Private batchDrillingsField() As B2B6DataProjectSIKB1000BatchFormBatchDrilling
        
        Private batchLevelListsField() As B2B6DataProjectSIKB1000BatchFormBatchLevelList
        
        Private batchVolumeMeasurementsField() As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement
        
        Private batchGpsSeriesMeasurementsField() As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement
        
        Private toolsField As B2B6DataProjectSIKB1000BatchFormTools
        
        '''<remarks/>
        Public Property StartTime() As String
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sampletaker1() As String
            Get
                Return Me.sampletaker1Field
            End Get
            Set
                Me.sampletaker1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanySampletaker1() As String
            Get
                Return Me.companySampletaker1Field
            End Get
            Set
                Me.companySampletaker1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CertificatesSampletaker1() As String
            Get
                Return Me.certificatesSampletaker1Field
            End Get
            Set
                Me.certificatesSampletaker1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sampletaker2() As String
            Get
                Return Me.sampletaker2Field
            End Get
            Set
                Me.sampletaker2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanySampletaker2() As String
            Get
                Return Me.companySampletaker2Field
            End Get
            Set
                Me.companySampletaker2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CertificatesSampletaker2() As String
            Get
                Return Me.certificatesSampletaker2Field
            End Get
            Set
                Me.certificatesSampletaker2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndTime() As String
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SignatureProjectLeader() As String
            Get
                Return Me.signatureProjectLeaderField
            End Get
            Set
                Me.signatureProjectLeaderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SignDateProjectLeader() As String
            Get
                Return Me.signDateProjectLeaderField
            End Get
            Set
                Me.signDateProjectLeaderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SignatureSampleTaker1() As String
            Get
                Return Me.signatureSampleTaker1Field
            End Get
            Set
                Me.signatureSampleTaker1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SignDateSampleTaker1() As String
            Get
                Return Me.signDateSampleTaker1Field
            End Get
            Set
                Me.signDateSampleTaker1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GrabbingsCalculationMethod() As String
            Get
                Return Me.grabbingsCalculationMethodField
            End Get
            Set
                Me.grabbingsCalculationMethodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserDefinedNumberOfGrabbings() As String
            Get
                Return Me.userDefinedNumberOfGrabbingsField
            End Get
            Set
                Me.userDefinedNumberOfGrabbingsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("BatchSubSection", IsNullable:=false)>  _
        Public Property BatchSubSections() As B2B6DataProjectSIKB1000BatchFormBatchSubSection()
            Get
                Return Me.batchSubSectionsField
            End Get
            Set
                Me.batchSubSectionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SieveTest() As B2B6DataProjectSIKB1000BatchFormSieveTest
            Get
                Return Me.sieveTestField
            End Get
            Set
                Me.sieveTestField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Definition() As B2B6DataProjectSIKB1000BatchFormDefinition
            Get
                Return Me.definitionField
            End Get
            Set
                Me.definitionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("MixedInAddition", IsNullable:=false)>  _
        Public Property MixedInAdditions() As B2B6DataProjectSIKB1000BatchFormMixedInAddition()
            Get
                Return Me.mixedInAdditionsField
            End Get
            Set
                Me.mixedInAdditionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsbestosInformation() As B2B6DataProjectSIKB1000BatchFormAsbestosInformation
            Get
                Return Me.asbestosInformationField
            End Get
            Set
                Me.asbestosInformationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GrabbingVerificationPerformed() As String
            Get
                Return Me.grabbingVerificationPerformedField
            End Get
            Set
                Me.grabbingVerificationPerformedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Sample", IsNullable:=false)>  _
        Public Property Samples() As B2B6DataProjectSIKB1000BatchFormSample()
            Get
                Return Me.samplesField
            End Get
            Set
                Me.samplesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("BatchDrilling", IsNullable:=false)>  _
        Public Property BatchDrillings() As B2B6DataProjectSIKB1000BatchFormBatchDrilling()
            Get
                Return Me.batchDrillingsField
            End Get
            Set
                Me.batchDrillingsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("BatchLevelList", IsNullable:=false)>  _
        Public Property BatchLevelLists() As B2B6DataProjectSIKB1000BatchFormBatchLevelList()
            Get
                Return Me.batchLevelListsField
            End Get
            Set
                Me.batchLevelListsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("BatchVolumeMeasurement", IsNullable:=false)>  _
        Public Property BatchVolumeMeasurements() As B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement()
            Get
                Return Me.batchVolumeMeasurementsField
            End Get
            Set
                Me.batchVolumeMeasurementsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("BatchGpsSeriesMeasurement", IsNullable:=false)>  _
        Public Property BatchGpsSeriesMeasurements() As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement()
            Get
                Return Me.batchGpsSeriesMeasurementsField
            End Get
            Set
                Me.batchGpsSeriesMeasurementsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Tools() As B2B6DataProjectSIKB1000BatchFormTools
            Get
                Return Me.toolsField
            End Get
            Set
                Me.toolsField = value
            End Set
        End Property
    End Class
    
End Namespace

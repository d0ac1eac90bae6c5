Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports [Shared]

Namespace EvraNo
    ''' <summary>
    ''' Batch sampling plan of one project, shaped for XmlSerializer: each public property maps to a
    ''' child element in the shown XML namespace, and AnonymousType means the schema defines it
    ''' inline inside its parent element instead of as a named type. Every value, including depths,
    ''' volume, density and mass, is kept as text, so nothing is parsed or range-checked here. The
    ''' two arrays grow only through the Add methods below, which copy into a new array on every
    ''' call.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class B2B6DataProjectSIKB1000BatchPlan
        ''' <summary>
        ''' Backing fields for the properties below. All start as Nothing, so a plan read from XML
        ''' with an element missing keeps Nothing for that value.
        ''' </summary>
        Private LastSaveDateTimeField As String
        Private Sampletaker1Field As String
        Private CompanySampletaker1Field As String
        Private CertificatesSampletaker1Field As String
        Private Sampletaker2Field As String
        Private CompanySampletaker2Field As String
        Private CertificatesSampletaker2Field As String
        ''' <summary>
        ''' Stays Nothing until the first AddPlanChange. These methods never leave it as an empty
        ''' array.
        ''' </summary>
        Private PlanChangesField() As B2B6DataProjectSIKB1000BatchPlanChange
        Private MaterialField As String
        Private VolumeSituationField As String
        Private ProtocolField As String
        Private MethodField As String
        Private DepthTopField As String
        Private DepthBottomField As String
        Private VolumeField As String
        Private DensityField As String
        Private MassField As String
        Private ExpectedQualityField As String
        Private ExpectedD95Field As String
        Private ExpectedLevelDryMaterialField As String
        Private ClientTypeField As String
        Private MaxBatchSizeField As String
        Private ExecutionDateField As String
        Private SignatureProjectLeaderField As String
        Private SignDateProjectLeaderField As String
        Private PlannedSampleTaker1Field As String
        Private SignatureSampleTaker1Field As String
        Private SignDateSampleTaker1Field As String
        Private PlannedSampleTaker2Field As String
        Private NumberOfGrabbingsField As String
        Private DebietField As String
        Private MechanicalToolField As String
        Private LabField As String
        Private ProjectLeaderRemarksField As String
        ''' <summary>
        ''' Nothing means no activities. DeleteActivity sets it back to Nothing when the last one is
        ''' removed.
        ''' </summary>
        Private ActivitiesField() As B2B6DataProjectSIKB1000BatchPlanActivity


        ''' <summary>
        ''' Stamps the change with the current time and swaps in the stored details of the sample
        ''' takers when the change names them. It then appends the change to PlanChanges and, when
        ''' asked, raises the project's changed flag. The change is stored by reference, so later
        ''' edits to PlnChng show up in the plan.
        ''' </summary>
        Public Sub AddPlanChange(ByVal PlnChng As B2B6DataProjectSIKB1000BatchPlanChange, ByVal blnDataChange As Boolean)
            If Not (PlnChng Is Nothing) Then
                ' Overwrites any time the caller set. The stored text comes from
                ' FormatDateTimeWithSeconds applied to DateTime.Now.
                PlnChng.ChangeDateTime = FormatDateTimeWithSeconds(DateTime.Now)

                ' When the first sample taker equals strMonsterNemer(1), name, company and
                ' certificates are all taken from row 1 of strMonsternemersArray, columns 1 to 3,
                ' so the three fields stay consistent with each other. Otherwise the caller's
                ' values are kept as given.
                If PlnChng.Sampletaker1 = strMonsterNemer(1) Then
                    PlnChng.Sampletaker1 = strMonsternemersArray(1, 1)
                    PlnChng.CompanySampletaker1 = strMonsternemersArray(1, 2)
                    PlnChng.CertificatesSampletaker1 = strMonsternemersArray(1, 3)
                End If
                ' The second sample taker is replaced from row 2 only when it equals
                ' strMonsterNemer(2) and row 11, column 1 of strMonsternemersArray equals
                ' strMonsterNemer(1). VB And evaluates both comparisons even when the first is
                ' False.
                If PlnChng.Sampletaker2 = strMonsterNemer(2) And strMonsternemersArray(11, 1) = strMonsterNemer(1) Then
                    PlnChng.Sampletaker2 = strMonsternemersArray(2, 1)
                    PlnChng.CompanySampletaker2 = strMonsternemersArray(2, 2)
                    PlnChng.CertificatesSampletaker2 = strMonsternemersArray(2, 3)
                End If
            End If
            ' Growth by one: with three changes UBound is 2, Array.Resize makes a copy of length
            ' 4, and the new change lands at index 3. The resize works on a local and is assigned
            ' back through the property setter.
            If Not PlanChanges Is Nothing Then
                Dim arr = PlanChanges
                Array.Resize(arr, UBound(PlanChanges) + 1 + 1)
                PlanChanges = arr
            Else
                ' First change: a one-slot array, so the change goes to index 0.
                ReDim PlanChanges(0)
            End If
            ' In both branches UBound now points at the slot just created.
            PlanChanges(UBound(PlanChanges)) = PlnChng
            ' Not binds looser than =, so this reads as: the flag is not yet set and the caller
            ' asked for it. MarkDataChanged is skipped while blnCurrentDataChanged is already
            ' True, and passing False for blnDataChange never marks anything.
            If Not blnCurrentDataChanged = True And blnDataChange = True Then MarkDataChanged()
        End Sub

        ''' <summary>
        ''' Appends act to the end of Activities using the same grow-by-one copy as AddPlanChange.
        ''' No duplicate or Nothing check is made, so the same instance can be added twice and a
        ''' Nothing entry can be stored.
        ''' </summary>
        Public Sub AddActivity(ByVal act As B2B6DataProjectSIKB1000BatchPlanActivity, ByVal blnDataChange As Boolean)
            If Not Activities Is Nothing Then
                Dim arr = Activities
                Array.Resize(arr, UBound(Activities) + 1 + 1)
                Activities = arr
            Else
                ReDim Activities(0)
            End If
            Activities(UBound(Activities)) = act
            ' Same change-flag rule as in AddPlanChange.
            If Not blnCurrentDataChanged = True And blnDataChange = True Then MarkDataChanged()
        End Sub

        ''' <summary>
        ''' Rebuilds Activities without the given activity, keeping the order of the rest. Matching
        ''' is by reference (Is), so every slot holding that same instance is dropped, while a
        ''' different object with equal values stays.
        ''' </summary>
        Public Sub DeleteActivity(ByVal activ As B2B6DataProjectSIKB1000BatchPlanActivity, ByVal blnDataChange As Boolean)
            ' A Nothing argument returns before touching the list or the change flag.
            If activ Is Nothing Then Exit Sub

            ' newList stays Nothing until the first kept element, so it ends up holding exactly
            ' the survivors. Example: removing B from [A, B, C] gives [A] after the first pass,
            ' then [A, C], with each step copying into a one-larger array.
            Dim newList() As B2B6DataProjectSIKB1000BatchPlanActivity = Nothing
            Dim oldList() As B2B6DataProjectSIKB1000BatchPlanActivity = Activities
            For Each los As B2B6DataProjectSIKB1000BatchPlanActivity In oldList
                If Not los Is activ Then
                    If newList Is Nothing Then
                        ReDim newList(0)
                        newList(0) = los
                    Else
                        Dim arr = newList
                        Array.Resize(arr, UBound(newList) + 1 + 1)
                        newList = arr
                        newList(UBound(newList)) = los
                    End If
                End If
            Next

            ' When every element matched activ, newList is still Nothing and the plan ends with no
            ' activity array at all.
            Activities = newList

            If Activities Is Nothing Then
            ElseIf Activities.Length = 0 Then
                Activities = Nothing
            End If

            ' The flag is raised even when activ was not in the list, as long as blnDataChange is
            ' True.
            If Not blnCurrentDataChanged = True And blnDataChange = True Then MarkDataChanged()
        End Sub


        ''' <summary>
        ''' Held as text. No method in this class sets it.
        ''' </summary>
        Public Property LastSaveDateTime() As String
            Get
                Return Me.LastSaveDateTimeField
            End Get
            Set
                Me.LastSaveDateTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Sample-taker fields on the plan itself. AddPlanChange writes only to the change it
        ''' receives, never to these.
        ''' </summary>
        Public Property Sampletaker1() As String
            Get
                Return Me.Sampletaker1Field
            End Get
            Set
                Me.Sampletaker1Field = value
            End Set
        End Property

        Public Property CompanySampletaker1() As String
            Get
                Return Me.CompanySampletaker1Field
            End Get
            Set
                Me.CompanySampletaker1Field = value
            End Set
        End Property

        Public Property CertificatesSampletaker1() As String
            Get
                Return Me.CertificatesSampletaker1Field
            End Get
            Set
                Me.CertificatesSampletaker1Field = value
            End Set
        End Property

        Public Property Sampletaker2() As String
            Get
                Return Me.Sampletaker2Field
            End Get
            Set
                Me.Sampletaker2Field = value
            End Set
        End Property

        Public Property CompanySampletaker2() As String
            Get
                Return Me.CompanySampletaker2Field
            End Get
            Set
                Me.CompanySampletaker2Field = value
            End Set
        End Property

        Public Property CertificatesSampletaker2() As String
            Get
                Return Me.CertificatesSampletaker2Field
            End Get
            Set
                Me.CertificatesSampletaker2Field = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a PlanChanges wrapper element with one Change element per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Change", IsNullable:=False)>
        Public Property PlanChanges() As B2B6DataProjectSIKB1000BatchPlanChange()
            Get
                Return Me.PlanChangesField
            End Get
            Set
                Me.PlanChangesField = value
            End Set
        End Property

        Public Property Material() As String
            Get
                Return Me.MaterialField
            End Get
            Set
                Me.MaterialField = value
            End Set
        End Property

        Public Property VolumeSituation() As String
            Get
                Return Me.VolumeSituationField
            End Get
            Set
                Me.VolumeSituationField = value
            End Set
        End Property

        Public Property Protocol() As String
            Get
                Return Me.ProtocolField
            End Get
            Set
                Me.ProtocolField = value
            End Set
        End Property

        Public Property Method() As String
            Get
                Return Me.MethodField
            End Get
            Set
                Me.MethodField = value
            End Set
        End Property

        ''' <summary>
        ''' Depths, volume, density and mass are stored as text exactly as entered or read. No
        ''' conversion to numbers happens here.
        ''' </summary>
        Public Property DepthTop() As String
            Get
                Return Me.DepthTopField
            End Get
            Set
                Me.DepthTopField = value
            End Set
        End Property

        Public Property DepthBottom() As String
            Get
                Return Me.DepthBottomField
            End Get
            Set
                Me.DepthBottomField = value
            End Set
        End Property

        Public Property Volume() As String
            Get
                Return Me.VolumeField
            End Get
            Set
                Me.VolumeField = value
            End Set
        End Property

        Public Property Density() As String
            Get
                Return Me.DensityField
            End Get
            Set
                Me.DensityField = value
            End Set
        End Property

        Public Property Mass() As String
            Get
                Return Me.MassField
            End Get
            Set
                Me.MassField = value
            End Set
        End Property

        Public Property ExpectedQuality() As String
            Get
                Return Me.ExpectedQualityField
            End Get
            Set
                Me.ExpectedQualityField = value
            End Set
        End Property

        Public Property ExpectedD95() As String
            Get
                Return Me.ExpectedD95Field
            End Get
            Set
                Me.ExpectedD95Field = value
            End Set
        End Property

        Public Property ExpectedLevelDryMaterial() As String
            Get
                Return Me.ExpectedLevelDryMaterialField
            End Get
            Set
                Me.ExpectedLevelDryMaterialField = value
            End Set
        End Property

        Public Property ClientType() As String
            Get
                Return Me.ClientTypeField
            End Get
            Set
                Me.ClientTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text like the other sizing values. Nothing here checks Mass or Volume against
        ''' it.
        ''' </summary>
        Public Property MaxBatchSize() As String
            Get
                Return Me.MaxBatchSizeField
            End Get
            Set
                Me.MaxBatchSizeField = value
            End Set
        End Property

        Public Property ExecutionDate() As String
            Get
                Return Me.ExecutionDateField
            End Get
            Set
                Me.ExecutionDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Signature and sign-date values are plain strings, and no format is enforced here.
        ''' </summary>
        Public Property SignatureProjectLeader() As String
            Get
                Return Me.SignatureProjectLeaderField
            End Get
            Set
                Me.SignatureProjectLeaderField = value
            End Set
        End Property

        Public Property SignDateProjectLeader() As String
            Get
                Return Me.SignDateProjectLeaderField
            End Get
            Set
                Me.SignDateProjectLeaderField = value
            End Set
        End Property

        Public Property PlannedSampleTaker1() As String
            Get
                Return Me.PlannedSampleTaker1Field
            End Get
            Set
                Me.PlannedSampleTaker1Field = value
            End Set
        End Property

        Public Property SignatureSampleTaker1() As String
            Get
                Return Me.SignatureSampleTaker1Field
            End Get
            Set
                Me.SignatureSampleTaker1Field = value
            End Set
        End Property

        Public Property SignDateSampleTaker1() As String
            Get
                Return Me.SignDateSampleTaker1Field
            End Get
            Set
                Me.SignDateSampleTaker1Field = value
            End Set
        End Property

        Public Property PlannedSampleTaker2() As String
            Get
                Return Me.PlannedSampleTaker2Field
            End Get
            Set
                Me.PlannedSampleTaker2Field = value
            End Set
        End Property

        Public Property NumberOfGrabbings() As String
            Get
                Return Me.NumberOfGrabbingsField
            End Get
            Set
                Me.NumberOfGrabbingsField = value
            End Set
        End Property

        Public Property Debiet() As String
            Get
                Return Me.DebietField
            End Get
            Set
                Me.DebietField = value
            End Set
        End Property

        Public Property MechanicalTool() As String
            Get
                Return Me.MechanicalToolField
            End Get
            Set
                Me.MechanicalToolField = value
            End Set
        End Property

        Public Property Lab() As String
            Get
                Return Me.LabField
            End Get
            Set
                Me.LabField = value
            End Set
        End Property

        Public Property ProjectLeaderRemarks() As String
            Get
                Return Me.ProjectLeaderRemarksField
            End Get
            Set
                Me.ProjectLeaderRemarksField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an Activities wrapper with one Activity element per entry. AddActivity and
        ''' DeleteActivity replace this array rather than edit it in place.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Activity", IsNullable:=False)>
        Public Property Activities() As B2B6DataProjectSIKB1000BatchPlanActivity()
            Get
                Return Me.ActivitiesField
            End Get
            Set
                Me.ActivitiesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One planned activity of a batch plan, serialized the same way as the plan. Its ID is an XML
    ''' attribute, and the other values are child elements.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class B2B6DataProjectSIKB1000BatchPlanActivity

#Region "properties"
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                Me.DescriptionField = value
            End Set
        End Property

        Public Property ActivityStatus() As String
            Get
                Return Me.ActivityStatusField
            End Get
            Set
                Me.ActivityStatusField = value
            End Set
        End Property

        Public Property FieldRemark() As String
            Get
                Return Me.FieldRemarkField
            End Get
            Set
                Me.FieldRemarkField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute of the Activity element. Being an Integer, it stays 0 when the
        ''' attribute is absent.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property ID() As Integer
            Get
                Return Me.IDField
            End Get
            Set
                Me.IDField = value
            End Set
        End Property
#End Region
        ''' <summary>
        ''' Backing fields are declared after the properties. Serialization follows the public
        ''' properties, so their position here has no effect on it.
        ''' </summary>
        Private DescriptionField As String

        Private ActivityStatusField As String

        Private FieldRemarkField As String

        Private IDField As Integer
    End Class
    ''' <summary>
    ''' One dated entry in PlanChanges. AddPlanChange sets ChangeDateTime and may replace the
    ''' sample-taker triples before storing it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.solviro.nl/2009/05/B2B", AnonymousType:=True),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class B2B6DataProjectSIKB1000BatchPlanChange


        Public Property ChangeDateTime() As String
            Get
                Return Me.ChangeDateTimeField
            End Get
            Set
                Me.ChangeDateTimeField = value
            End Set
        End Property

        Public Property Sampletaker1() As String
            Get
                Return Me.Sampletaker1Field
            End Get
            Set
                Me.Sampletaker1Field = value
            End Set
        End Property

        Public Property CompanySampletaker1() As String
            Get
                Return Me.CompanySampletaker1Field
            End Get
            Set
                Me.CompanySampletaker1Field = value
            End Set
        End Property

        Public Property CertificatesSampletaker1() As String
            Get
                Return Me.CertificatesSampletaker1Field
            End Get
            Set
                Me.CertificatesSampletaker1Field = value
            End Set
        End Property

        Public Property Sampletaker2() As String
            Get
                Return Me.Sampletaker2Field
            End Get
            Set
                Me.Sampletaker2Field = value
            End Set
        End Property

        Public Property CompanySampletaker2() As String
            Get
                Return Me.CompanySampletaker2Field
            End Get
            Set
                Me.CompanySampletaker2Field = value
            End Set
        End Property

        Public Property CertificatesSampletaker2() As String
            Get
                Return Me.CertificatesSampletaker2Field
            End Get
            Set
                Me.CertificatesSampletaker2Field = value
            End Set
        End Property

        ''' <summary>
        ''' The tag name and the before and after values of a change are free text. Nothing in this
        ''' class compares OldValue with NewValue.
        ''' </summary>
        Public Property ChangedTag() As String
            Get
                Return Me.ChangedTagField
            End Get
            Set
                Me.ChangedTagField = value
            End Set
        End Property

        Public Property OldValue() As String
            Get
                Return Me.OldValueField
            End Get
            Set
                Me.OldValueField = value
            End Set
        End Property

        Public Property NewValue() As String
            Get
                Return Me.NewValueField
            End Get
            Set
                Me.NewValueField = value
            End Set
        End Property

        ''' <summary>
        ''' ID attribute, 0 when absent. AddPlanChange does not assign it, so numbering is up to
        ''' whoever builds the change.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property ID() As Integer
            Get
                Return Me.IDField
            End Get
            Set
                Me.IDField = value
            End Set
        End Property
        Private ChangeDateTimeField As String

        Private Sampletaker1Field As String

        Private CompanySampletaker1Field As String

        Private CertificatesSampletaker1Field As String

        Private Sampletaker2Field As String

        Private CompanySampletaker2Field As String

        Private CertificatesSampletaker2Field As String

        Private ChangedTagField As String
        Private OldValueField As String

        Private NewValueField As String

        Private IDField As Integer

    End Class
End Namespace

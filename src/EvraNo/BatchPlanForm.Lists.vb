Imports Microsoft.VisualBasic

Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits Form



    ''' <summary>
    ''' Entries are appended without clearing any list, so each call adds every fixed entry again,
    ''' and the order of the Items.Add calls sets the order shown in each list.
    ''' </summary>
    Private Sub PopulateFormLists()

        ' The lab list is filled by data binding rather than through Items, so its entries follow
        ' strLabArray.
        LabCombo.DataSource = Global.[Shared].SharedState.strLabArray
        ' The stored lab is shown only when it differs from this value, which is also
        ' ProtocolCombo's first entry; otherwise Text is left as the binding set it.
        If Global.[Shared].SharedState.strLab <> Global.Resources.StringDecoder2.Decode(1261222983) Then
            LabCombo.Text = Global.[Shared].SharedState.strLab
        End If

        ' Leading entry, the same value used later as LayingCombo's default text and as
        ' MachineCombo's first entry.
        MaterialCombo.Items.Add(Global.[Shared].StringDecoder.Decode(490695054))
        Dim arrPartijkeuringMaterial As String(,) = Global.[Shared].DrillingHelpers.BuildMethodTable()
        ' Takes row 1 of the table for columns 1 through the upper bound of dimension 2, skipping
        ' column 0; with an upper bound of 3 it adds (1,1), (1,2) and (1,3).
        For materialCounter = 1 To UBound(arrPartijkeuringMaterial, 2)
            MaterialCombo.Items.Add(arrPartijkeuringMaterial(1, materialCounter))
        Next
        ' The plan's value is added before the form definition's value is checked, so the second
        ' check already sees it; the later lists repeat this pattern.
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(MaterialCombo, curPartijkeuringPlan.Material, False) Then
            MaterialCombo.Items.Add(curPartijkeuringPlan.Material)
        End If
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(MaterialCombo, _batchFormDefinition.Material, False) Then
            MaterialCombo.Items.Add(_batchFormDefinition.Material)
        End If
        ' Trailing entry placed after any stored values; PlanCombo ends with the same entry.
        MaterialCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223135))
        ' The default text is the same value as GradeCombo's first entry.
        MaterialCombo.Text = Global.Resources.CharTable.Decrypt(1261222980)

        ' Eleven fixed entries come before the stored volume situations.
        LayingCombo.Items.Add(Global.Resources.StringDecoder3.GetString(1261222982))
        LayingCombo.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694749))
        LayingCombo.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694753))
        LayingCombo.Items.Add(Global.Resources.CharTable.Decrypt(1261223328))
        LayingCombo.Items.Add(Global.Resources.StringDecoder3.GetString(1261223343))
        LayingCombo.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694748))
        LayingCombo.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694752))
        LayingCombo.Items.Add(Global.Resources.CharTable.Decrypt(1261223331))
        LayingCombo.Items.Add(Global.Resources.StringDecoder3.GetString(1261223342))
        LayingCombo.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694751))
        LayingCombo.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694755))
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(LayingCombo, curPartijkeuringPlan.VolumeSituation, False) Then
            LayingCombo.Items.Add(curPartijkeuringPlan.VolumeSituation)
        End If
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(LayingCombo, _batchFormDefinition.VolumeSituation, False) Then
            LayingCombo.Items.Add(_batchFormDefinition.VolumeSituation)
        End If
        LayingCombo.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490695142))
        ' The default text matches MaterialCombo's leading entry.
        LayingCombo.Text = Global.[Shared].StringDecoder.Decode(490695054)

        ' Ten fixed entries, with no stored plan value appended to this list.
        ProtocolCombo.Items.Add(Global.Resources.StringDecoder2.Decode(1261222983))
        ProtocolCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223326))
        ProtocolCombo.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223317))
        ProtocolCombo.Items.Add(Global.[Shared].StringDecoder.Decode(490694779))
        ProtocolCombo.Items.Add(Global.Resources.StringDecoder2.Decode(1261223341))
        ProtocolCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223321))
        ProtocolCombo.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223316))
        ProtocolCombo.Items.Add(Global.[Shared].StringDecoder.Decode(490695070))
        ProtocolCombo.Items.Add(Global.Resources.StringDecoder2.Decode(1261223340))
        ProtocolCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223320))
        ProtocolCombo.Text = Global.Resources.CharTable.Decrypt(1261222980)

        SelectionComboBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261222982))
        ' The loop starts at index 1, so element 0 of arrPartijkeuringMethode never appears; an
        ' array with upper bound 0 adds nothing after the leading entry.
        For partijkeuringMethodeCounter = 1 To UBound(Global.[Shared].SharedState.arrPartijkeuringMethode)
            SelectionComboBox.Items.Add(Global.[Shared].SharedState.arrPartijkeuringMethode(partijkeuringMethodeCounter))
        Next
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(SelectionComboBox, curPartijkeuringPlan.Method, False) Then
            SelectionComboBox.Items.Add(curPartijkeuringPlan.Method)
        End If
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(SelectionComboBox, _batchFormDefinition.Method, False) Then
            SelectionComboBox.Items.Add(_batchFormDefinition.Method)
        End If
        SelectionComboBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223113))
        SelectionComboBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052)

        ' The grade list holds only fixed entries and gets no default text here.
        GradeCombo.Items.Add(Global.Resources.CharTable.Decrypt(1261222980))
        GradeCombo.Items.Add(Global.Resources.StringDecoder3.GetString(1261223337))
        GradeCombo.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694750))
        GradeCombo.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694754))
        GradeCombo.Items.Add(Global.Resources.CharTable.Decrypt(1261223330))
        GradeCombo.Items.Add(Global.Resources.StringDecoder3.GetString(1261223336))
        GradeCombo.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694745))
        GradeCombo.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694781))
        GradeCombo.Items.Add(Global.Resources.CharTable.Decrypt(1261223341))

        PlanCombo.Items.Add(Global.Resources.StringDecoder3.GetString(1261222982))
        PlanCombo.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694744))
        PlanCombo.Items.Add(Global.[Shared].StringDecoder3.DecodeString(490694780))
        PlanCombo.Items.Add(Global.Resources.CharTable.Decrypt(1261223340))
        PlanCombo.Items.Add(Global.Resources.StringDecoder3.GetString(1261223339))
        PlanCombo.Items.Add(Global.[Shared].StringDecoder2.DecodeString(490694747))
        ' Only the plan's client type is kept, because the form definition is not consulted for
        ' this list, and no default text is set.
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(PlanCombo, curPartijkeuringPlan.ClientType, False) Then
            PlanCombo.Items.Add(curPartijkeuringPlan.ClientType)
        End If
        PlanCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223135))

        ' Five fixed entries only, with neither stored values nor a default.
        BatchCombo.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261222979))
        BatchCombo.Items.Add(Global.[Shared].StringDecoder.Decode(490694778))
        BatchCombo.Items.Add(Global.Resources.StringDecoder2.Decode(1261223343))
        BatchCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223323))
        BatchCombo.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223319))

        MachineCombo.Items.Add(Global.[Shared].StringDecoder.Decode(490695054))
        MachineCombo.Items.Add(Global.Resources.StringDecoder2.Decode(1261223342))
        MachineCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223322))
        MachineCombo.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223318))
        MachineCombo.Items.Add(Global.[Shared].StringDecoder.Decode(490694773))
        MachineCombo.Items.Add(Global.Resources.StringDecoder2.Decode(1261223337))
        MachineCombo.Items.Add(Global.Resources.StringDecoder.GetString(1261223333))
        MachineCombo.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223313))
        ' The tool list checks the plan first and then the tools record rather than the form
        ' definition, and it ends with its own trailing entry; no default is set.
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(MachineCombo, curPartijkeuringPlan.MechanicalTool, False) Then
            MachineCombo.Items.Add(curPartijkeuringPlan.MechanicalTool)
        End If
        If Not Global.[Shared].DrillingHelpers.ComboContainsItem(MachineCombo, _batchFormTools.MechanicalTool, False) Then
            MachineCombo.Items.Add(_batchFormTools.MechanicalTool)
        End If
        MachineCombo.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223109))

    End Sub

End Class
End Namespace

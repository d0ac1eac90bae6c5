Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one row per material by chaining CombineWithSeparator calls. Each row holds the
    ''' space's ID and name, then the material's ID and each of its fields in a fixed order, joined
    ''' by decoded separators. The optional index reselects a row after the rebuild; the default of
    ''' -1 selects nothing. x itself must not be Nothing, because x.Materials is read without a
    ''' check.
    ''' </summary>
    Private Sub LoadSpaceMaterials(ByVal x As B2B6DataProjectSC540AsbestosInspectionSpace, Optional ByVal index As Integer = -1)
        MaterialDetailsListBox().Items.Clear()
        ' Seeded with the same decoded value that resets it after each material, so every row is
        ' built from the same starting point.
        Dim strTemp As String = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        Dim ddq As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
        If x.Materials IsNot Nothing Then
            For Each ddq In x.Materials
                ' Each call folds one more value into strTemp; the space's ID and name are
                ' repeated at the start of every material's row.
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.[Shared].StringDecoder.Decode(490695497), CStr(x.ID) & Global.[Shared].StringDecoder.Decode(490694748))
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.[Shared].StringDecoder2.DecodeString(490695438), x.Name)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.Resources.StringDecoder3.GetString(1261223022), CStr(ddq.ID) & Global.Resources.StringDecoder3.GetString(1261223126))
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.Resources.StringDecoder.GetString(1261223160), ddq.MaterialName)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.Resources.StringDecoder2.Decode(1261223583), ddq.SpaceDetail)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.[Shared].StringDecoder.Decode(490695497), ddq.Material)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.[Shared].StringDecryptor.DecodeString(1261223192), ddq.Binding)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.Resources.StringDecoder.GetString(1261223160), ddq.Attached)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.Resources.StringDecoder2.Decode(1261223583), ddq.Condition)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.[Shared].StringDecoder.Decode(490695497), ddq.Quantity)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.[Shared].StringDecryptor.DecodeString(1261222949), ddq.QuanityUnit)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.Resources.StringDecoder.GetString(1261223160), ddq.MeasurementMethod)
                strTemp = Global.[Shared].DrillingHelpers.CombineWithSeparator(strTemp, Global.Resources.StringDecoder2.Decode(1261223583), ddq.Remark)
                ' Rows of three characters or fewer are dropped, so a material whose combined text
                ' stays that short gets no list entry.
                If Len(strTemp) > 3 Then
                    MaterialDetailsListBox().Items.Add(strTemp)
                Else
                End If
                ' Without this reset, each row would carry the text of every earlier material
                ' before it.
                strTemp = Global.[Shared].StringDecryptor.DecodeString(1261222979)
            Next
        Else
        End If
        If index > -1 Then
            ' The shared flag is saved and held at False only while the selection is set. Anything
            ' that reads it during the selection change sees False, and the earlier value is put
            ' back afterwards rather than forced to True.
            Dim blnPrevious As Boolean = Global.[Shared].SharedState.blnListBoxChanged
            Global.[Shared].SharedState.blnListBoxChanged = False
            ' index must be below Items.Count, or the ListBox throws ArgumentOutOfRangeException.
            ' The selection is set before the placeholder below is added, so when no rows were
            ' added, even an index of 0 is out of range.
            MaterialDetailsListBox().SelectedIndex = index
            Global.[Shared].SharedState.blnListBoxChanged = blnPrevious
        Else
        End If
        ' Adds a single placeholder entry when Materials is Nothing or every row was dropped for
        ' being too short.
        If MaterialDetailsListBox().Items.Count = 0 Then
            MaterialDetailsListBox().Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223636))
        Else
        End If
    End Sub
    ''' <summary>
    ''' Replaces the first list box's contents with one labelled line per field whose value differs
    ''' from a decoded comparison value, in a fixed order. Skipped fields leave no gap and no blank
    ''' line.
    ''' </summary>
    Private Sub ListMaterialFields(ByVal x As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial)
        MaterialDetailsListBox().Items.Clear()
        If x.SpaceDetail = Global.[Shared].StringDecoder2.DecodeString(490695055) Then
        Else
            MaterialDetailsListBox().Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223639) & x.SpaceDetail)
        End If
        If x.Material = Global.Resources.StringDecoder2.Decode(1261222983) Then
        Else
            MaterialDetailsListBox().Items.Add(Global.[Shared].StringDecoder3.DecodeString(490695485) & x.Material)
        End If
        If x.Binding = Global.Resources.StringDecoder3.GetString(1261222982) Then
        Else
            MaterialDetailsListBox().Items.Add(Global.Resources.StringDecoder.GetString(1261223658) & x.Binding)
        End If
        If x.Attached = Global.[Shared].StringDecoder.Decode(490695054) Then
        Else
            MaterialDetailsListBox().Items.Add(Global.[Shared].StringDecoder2.DecodeString(490695453) & x.Attached)
        End If
        If x.Condition = Global.Resources.CharTable.Decrypt(1261222980) Then
        Else
            MaterialDetailsListBox().Items.Add(Global.Resources.StringDecoder2.Decode(1261223582) & x.Condition)
        End If
        If x.Quantity = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
        Else
            ' Only Quantity is tested here; the unit is appended after a decoded separator
            ' whatever its value, so quantity and unit share one line.
            MaterialDetailsListBox().Items.Add(Global.Resources.StringDecoder3.GetString(1261223644) & x.Quantity & Global.Resources.StringDecoder2.Decode(1261222967) & x.QuanityUnit)
        End If
        If x.MeasurementMethod = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
        Else
            MaterialDetailsListBox().Items.Add(Global.Resources.StringDecoder3.GetString(1261223647) & x.MeasurementMethod)
        End If
        If x.Remark = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
        Else
            MaterialDetailsListBox().Items.Add(Global.[Shared].StringDecoder.Decode(490695496) & x.Remark)
        End If
        ' Adds a placeholder entry when every field matched its comparison value and nothing was
        ' listed.
        If MaterialDetailsListBox().Items.Count = 0 Then
            MaterialDetailsListBox().Items.Add(Global.Resources.StringDecoder.GetString(1261223669))
        Else
        End If
    End Sub
    ''' <summary>
    ''' Shows the editor for the field named by strItem, hides the details check box, and sets the
    ''' two action buttons from the selected material's current value for that field. Each test is a
    ''' separate If, not an ElseIf, so every case is checked even after one matches.
    ''' </summary>
    Private Sub ApplyFieldVisibility(ByVal strItem As String)
        ' Starts from a state where every editor is hidden and its text reset. The buttons and the
        ' check box are not touched there, so a strItem that matches no case leaves them as they
        ' were.
        ClearFieldLabels()

        ' This is the only case that never reads _selectedMaterial, so it is the one that works
        ' with no material selected; it hides both buttons and shows the details check box.
        If strItem = Global.Resources.StringDecoder3.GetString(1261223211) Then
            MiscItemActionButton().Visible = False
            RemoveMiscItemButton().Visible = False
            Tab2ToonMateriaalDetailsCheckBox().Visible = True
        End If
        If strItem = Global.[Shared].StringDecryptor.DecodeString(1261223478) Then
            SpaceDetailComboBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            ' The two tests run in sequence, and the second can override the first. Example: a
            ' value that equals the first comparison value but not the second first hides
            ' RemoveMiscItemButton and sets a text. The Else branch then shows both buttons and replaces
            ' that text. The first branch's result stands only when the value also matches the
            ' second test.
            If _selectedMaterial.SpaceDetail = Global.[Shared].StringDecoder.Decode(490695054) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.[Shared].StringDecoder2.DecodeString(490694883)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.SpaceDetail = Global.Resources.CharTable.Decrypt(1261222980) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.StringDecoder2.Decode(1261223372)
                RemoveMiscItemButton().Visible = True
            End If
        End If
        If strItem = Global.[Shared].StringDecoder2.DecodeString(490695452) Then
            MaterialComboBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            If _selectedMaterial.Material = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.[Shared].StringDecoder.Decode(490694889)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.Material = Global.Resources.StringDecoder.GetString(1261222976) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.CharTable.Decrypt(1261223255)
                RemoveMiscItemButton().Visible = True
            End If
        End If
        ' Same two-step button logic as the cases above, applied to the Binding field with the
        ' second combo box as its editor.
        If strItem = Global.[Shared].StringDecoder.Decode(490695499) Then
            BindingComboBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            If _selectedMaterial.Binding = Global.Resources.StringDecoder2.Decode(1261222983) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.[Shared].StringDecoder3.DecodeString(490694670)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.Binding = Global.Resources.StringDecoder3.GetString(1261222982) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.StringDecoder.GetString(1261223268)
                RemoveMiscItemButton().Visible = True
            End If
        End If
        ' The Attached field is edited through TypeBox; the button logic follows the same two-step
        ' pattern.
        If strItem = Global.[Shared].StringDecoder3.DecodeString(490695442) Then
            TypeBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            If _selectedMaterial.Attached = Global.Resources.CharTable.Decrypt(1261222980) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.StringDecoder2.Decode(1261223373)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.Attached = Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.StringDecoder3.GetString(1261223376)
                RemoveMiscItemButton().Visible = True
            End If
        End If
        If strItem = Global.Resources.StringDecoder2.Decode(1261223554) Then
            ConditieComboBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            If _selectedMaterial.Condition = Global.Resources.StringDecoder.GetString(1261222976) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.CharTable.Decrypt(1261223369)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.Condition = Global.[Shared].StringDecoder2.DecodeString(490695055) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.[Shared].StringDecryptor.DecodeString(1261223224)
                RemoveMiscItemButton().Visible = True
            End If
        End If
        ' Quantity is the only case that shows two editors at once, one text box and one combo
        ' box, matching the quantity and unit that ListMaterialFields shows on one line.
        If strItem = Global.Resources.CharTable.Decrypt(1261223655) Then
            QuantityTextBox().Visible = True
            QuantityUnitComboBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            If _selectedMaterial.Quantity = Global.[Shared].StringDecoder.Decode(490695054) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.[Shared].StringDecoder2.DecodeString(490694883)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.Quantity = Global.Resources.CharTable.Decrypt(1261222980) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.StringDecoder2.Decode(1261223372)
                RemoveMiscItemButton().Visible = True
            End If
        End If
        If strItem = Global.[Shared].StringDecoder2.DecodeString(490695455) Then
            MeetmethodeComboBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            If _selectedMaterial.MeasurementMethod = Global.[Shared].StringDecoder3.DecodeString(490695052) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.[Shared].StringDecoder.Decode(490694889)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.MeasurementMethod = Global.Resources.StringDecoder.GetString(1261222976) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.CharTable.Decrypt(1261223255)
                RemoveMiscItemButton().Visible = True
            End If
        End If
        ' Remark is edited through a free-text box rather than a combo box; the button logic
        ' follows the same two-step pattern.
        If strItem = Global.[Shared].StringDecoder.Decode(490695498) Then
            ToelichtingTextBox().Visible = True
            Tab2ToonMateriaalDetailsCheckBox().Visible = False
            If _selectedMaterial.Remark = Global.Resources.StringDecoder2.Decode(1261222983) Then
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.[Shared].StringDecoder3.DecodeString(490694670)
                RemoveMiscItemButton().Visible = False
            End If
            If _selectedMaterial.Remark = Global.Resources.StringDecoder3.GetString(1261222982) Then
            Else
                MiscItemActionButton().Visible = True
                MiscItemActionButton().Text = Global.Resources.StringDecoder.GetString(1261223268)
                RemoveMiscItemButton().Visible = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' For each editor, the text is reset before the control is hidden. This covers more editors
    ''' than ApplyFieldVisibility ever shows, so a control shown elsewhere is also hidden by any
    ''' call here. The action buttons and the details check box are not touched.
    ''' </summary>
    Private Sub ClearFieldLabels()
        SpaceDetailComboBox().Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        SpaceDetailComboBox().Visible = False
        MaterialComboBox().Text = Global.[Shared].StringDecoder.Decode(490695054)
        MaterialComboBox().Visible = False
        BindingComboBox().Text = Global.Resources.StringDecoder2.Decode(1261222983)
        BindingComboBox().Visible = False
        TypeBox().Text = Global.Resources.StringDecoder.GetString(1261222976)
        TypeBox().Visible = False
        AttachedTextBox().Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        AttachedTextBox().Visible = False
        ConditieComboBox().Text = Global.[Shared].StringDecoder.Decode(490695054)
        ConditieComboBox().Visible = False
        QuantityTextBox().Text = Global.Resources.StringDecoder2.Decode(1261222983)
        QuantityTextBox().Visible = False
        QuantityUnitComboBox().Text = Global.Resources.StringDecoder.GetString(1261222976)
        QuantityUnitComboBox().Visible = False
        QuantityUnitTextBox().Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        QuantityUnitTextBox().Visible = False
        MeetmethodeComboBox().Text = Global.[Shared].StringDecoder.Decode(490695054)
        MeetmethodeComboBox().Visible = False
        GetAfmetingPerStukTextBox().Text = Global.Resources.StringDecoder2.Decode(1261222983)
        GetAfmetingPerStukTextBox().Visible = False
        GetAfmetingPerStukEenheidComboBox().Text = Global.Resources.StringDecoder.GetString(1261222976)
        GetAfmetingPerStukEenheidComboBox().Visible = False
        ToelichtingTextBox().Text = Global.[Shared].StringDecryptor.DecodeString(1261222979)
        ToelichtingTextBox().Visible = False
    End Sub
    ''' <summary>
    ''' Empties the second, third and fourth list boxes and resets the text box's text. It also
    ''' resets the lab combo box's text and leaves that combo box visible, so a new lab choice can
    ''' be made.
    ''' </summary>
    Private Sub ResetMaterialList()
        SpaceMaterialsListBox().Items.Clear()
        BarcodeTextBox().Text = Global.Resources.StringDecoder.GetString(1261222976)
        LabBarcodesListBox().Items.Clear()
        SavedBarcodesListBox().Items.Clear()
        LabComboBox().Text = Global.[Shared].StringDecoder3.DecodeString(490695052)
        LabComboBox().Visible = True
    End Sub
    ''' <summary>
    ''' Binds the lab combo box to the shared strLabArray, so its items come from that array rather
    ''' than from Items.Add. It is the same combo box whose text ResetMaterialList resets.
    ''' </summary>
    Private Sub BindLabArray()
        LabComboBox().DataSource = Global.[Shared].SharedState.strLabArray
    End Sub

End Class
End Namespace

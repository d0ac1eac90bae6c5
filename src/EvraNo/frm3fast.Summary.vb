Imports System.Windows.Forms
Imports System.Text
Imports GpsToolsNET
Imports System.Math
Imports System.Drawing.Color
Imports System.Linq
Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the fill routine that matches the text shown in ModeBox by comparing it against each
    ''' decoded string in turn. These are separate If statements, not ElseIf, so every comparison is
    ''' evaluated on each click. If the text matches none of them, nothing is refreshed and the
    ''' controls keep their previous content.
    ''' </summary>
    Private Sub FillItemsForMode()
        If ModeBox.Text = StringDecoder.Decode(490694665) Then PopulateSummaryList()
        If ModeBox.Text = StringDecoder.Decode(490694664) Then PopulateSpecialLayers()
        If ModeBox.Text = StringDecoder.Decode(490694667) Then PopulateSectionLists()
        If ModeBox.Text = StringDecoder.Decode(490694666) Then FillShapeShingleItems()
        If ModeBox.Text = StringDecoder.Decode(490694661) Then FillGeurItems()
        If ModeBox.Text = StringDecoder.Decode(490694660) Then FillOilpanItems()
        If ModeBox.Text = StringDecoder.Decode(490694663) Then FillPidItems()
        If ModeBox.Text = StringDecoder.Decode(490694662) Then FillDeviationItems()
        If ModeBox.Text = StringDecoder.Decode(490694657) Then FillAsbestosItems()
        If ModeBox.Text = StringDecoder.Decode(490694656) Then FillSampleTubeItems()
        If ModeBox.Text = StringDecoder.Decode(490694784) Then FillSealedItems()
        If ModeBox.Text = StringDecoder.Decode(490694659) Then FillBouncedItems()
        If ModeBox.Text = StringDecoder.Decode(490694658) Then FillDrillingSystemItems()
        If ModeBox.Text = StringDecoder.Decode(490694685) Then ShowLayerRemark()
    End Sub

#Region "Listbox manipulation and fill"

    ''' <summary>
    ''' Builds a one-line-per-property summary of the current level. Most properties follow the same
    ''' rule: a line is added when the value differs from a decoded default, or whenever
    ''' ActiveCheckBox is checked. Checking the box therefore also lists properties that hold the
    ''' default.
    ''' </summary>
    Private Sub PopulateSummaryList()
        ResetControls()

        ' In VB, Not applies to the comparison, so this reads as (system differs from the decoded
        ' value) Or (box checked). A second decoded value gets a fixed message instead of the
        ' "Drilling method" text.
        If Not _drillingLevel.DrillingSystem = StringDecoder.Decode(490695054) Or ActiveCheckBox.Checked Then
            If _drillingLevel.DrillingSystem = StringDecryptor.DecodeString(1261222979) Then
                ItemList.Items.Add(Resources.StringDecoder.GetString(1261223367))
            Else
                ItemList.Items.Add("Drilling method: " & _drillingLevel.DrillingSystem)
            End If
        End If

        ' The particular material is considered only when all four text boxes hold their decoded
        ' values. And does not short-circuit, so every decoded string is computed.
        If GravelTextBox.Text = Resources.StringDecoder.GetString(1261222976) And PeatTextBox.Text = Resources.CharTable.Decrypt(1261222980) And ClayTextBox.Text = StringDecoder3.DecodeString(490695052) And LoamTextBox.Text = StringDecoder2.DecodeString(490695055) Then
            If Not _drillingLevel.ParticularLayerMaterial = Resources.CharTable.Decrypt(1261222980) Or ActiveCheckBox.Checked Then
                ItemList.Items.Add("Particular material: " & _drillingLevel.ParticularLayerMaterial)
            End If
        End If

        ' Any one of the four conditions is enough to consider the layer material.
        ' DescribeSoilLayers is called twice, once for the test and once for the text.
        If Not GravelTextBox.Text = StringDecoder3.DecodeString(490695052) Or Not PeatTextBox.Text = Resources.StringDecoder3.GetString(1261222982) Or Not ClayTextBox.Text = StringDecoder.Decode(490695054) Or LoamTextBox.Text = Resources.CharTable.Decrypt(1261222980) Then
            If Not DrillingHelpers.DescribeSoilLayers(_drillingLevel) = StringDecoder2.DecodeString(490695055) Or ActiveCheckBox.Checked Then
                ItemList.Items.Add("Layer material: " & DrillingHelpers.DescribeSoilLayers(_drillingLevel))
            End If
        End If

        ' One decoded ShapeShingle value gets a fixed message. Any other value is passed through
        ' TranslateFormationName before display.
        If Not _drillingLevel.ShapeShingle = Resources.StringDecoder3.GetString(1261222982) Or ActiveCheckBox.Checked Then
            If _drillingLevel.ShapeShingle = Resources.CharTable.Decrypt(1261222980) Then
                ItemList.Items.Add(Resources.StringDecoder.GetString(1261223366))
            Else
                ItemList.Items.Add("Mudanchor pattern: " & DrillingHelpers.TranslateFormationName(_drillingLevel.ShapeShingle))
            End If
        End If

        ' The fluids description is compared to a decoded default and, when shown, is prefixed
        ' with a decoded label.
        If Not DrillingHelpers.DescribeFluids(_drillingLevel) = Resources.StringDecoder.GetString(1261222976) Or ActiveCheckBox.Checked Then
            ItemList.Items.Add(Resources.StringDecoder2.Decode(1261223224) & DrillingHelpers.DescribeFluids(_drillingLevel))
        End If

        ' Oilpan values are formatted with FormatLevel, except for one decoded value that maps to
        ' a fixed message.
        If Not _drillingLevel.Oilpan = Resources.CharTable.Decrypt(1261222980) Or ActiveCheckBox.Checked Then
            If _drillingLevel.Oilpan = StringDecoder3.DecodeString(490695052) Then
                ItemList.Items.Add(Resources.StringDecoder2.Decode(1261223227))
            Else
                ItemList.Items.Add("Oilpan: " & DrillingHelpers.FormatLevel(_drillingLevel.Oilpan))
            End If
        End If

        ' PID and its unit share one line. The unit is appended as it stands.
        If Not _drillingLevel.PID = Resources.StringDecoder2.Decode(1261222983) Or ActiveCheckBox.Checked Then
            ItemList.Items.Add("PID: " & _drillingLevel.PID & " UnitPID: " & _drillingLevel.PIDUnit)
        End If

        If Not DrillingHelpers.DescribeSolids(_drillingLevel) = StringDecoder3.DecodeString(490695052) Or ActiveCheckBox.Checked Then
            ItemList.Items.Add(StringDecoder2.DecodeString(490694890) & DrillingHelpers.DescribeSolids(_drillingLevel))
        End If

        ' This test has no Not. The asbestos line appears when the value equals the decoded string
        ' or the box is checked. The inner test then picks one of two decoded messages.
        If _drillingLevel.Asbestos = StringDecoder.Decode(490695049) Or ActiveCheckBox.Checked Then
            If _drillingLevel.Asbestos = StringDecoder3.DecodeString(490695055) Then
                ItemList.Items.Add(StringDecoder.Decode(490694681))
            Else
                ItemList.Items.Add(StringDecoder2.DecodeString(490694885))
            End If
        End If

        ' A line is added here only when both the outer and inner comparisons succeed. No
        ' ActiveCheckBox branch applies to Stirred on its own.
        If _drillingLevel.Stirred = StringDecoder2.DecodeString(490695054) Then
            If _drillingLevel.Stirred = StringDecryptor.DecodeString(1261222982) Then
                ItemList.Items.Add(Resources.StringDecoder3.GetString(1261223371))
            End If
        End If

        If _drillingLevel.SampleTube = StringDecryptor.DecodeString(1261222982) Then
            ItemList.Items.Add(Resources.StringDecoder3.GetString(1261223370))
        End If

        ' With the box checked, an extra decoded line is added when Stirred and SampleTube both
        ' hold their decoded values.
        If ActiveCheckBox.Checked Then
            If _drillingLevel.Stirred = StringDecoder3.DecodeString(490695052) And _drillingLevel.SampleTube = StringDecoder.Decode(490695054) Then
                ItemList.Items.Add(Resources.StringDecoder.GetString(1261223361))
            End If
        End If

        ' Same shape as the asbestos block: equality or the checked box admits the line, and the
        ' inner test chooses between two decoded messages.
        If _drillingLevel.Sealed = Resources.StringDecoder.GetString(1261222979) Or ActiveCheckBox.Checked Then
            If _drillingLevel.Sealed = Resources.StringDecoder3.GetString(1261223134) Then
                ItemList.Items.Add(Resources.StringDecoder.GetString(1261223360))
            Else
                ItemList.Items.Add(Resources.CharTable.Decrypt(1261223224))
            End If
        End If

        ' Bounced follows the same pattern as Sealed, with its own decoded values and messages.
        If _drillingLevel.Bounced = Resources.CharTable.Decrypt(1261223130) Or ActiveCheckBox.Checked Then
            If _drillingLevel.Bounced = Resources.StringDecoder.GetString(1261222979) Then
                ItemList.Items.Add(Resources.CharTable.Decrypt(1261223227))
            Else
                ItemList.Items.Add(Resources.StringDecoder2.Decode(1261223226))
            End If
        End If

        If Not _drillingLevel.LayerRemark = Resources.StringDecoder2.Decode(1261222983) Or ActiveCheckBox.Checked Then
            If _drillingLevel.LayerRemark = StringDecoder.Decode(490695054) Then
                ItemList.Items.Add(StringDecryptor.DecodeString(1261223228))
            Else
                ItemList.Items.Add("Remark: " & _drillingLevel.LayerRemark)
            End If
        End If

        ' A placeholder is added so the summary list is never left empty after this routine.
        If ItemList.Items.Count = 0 Then
            ItemList.Items.Add(Resources.CharTable.Decrypt(1261223226))
        End If

        ' Focus always ends on ModeBox, so the user can move straight to another category.
        ModeBox.Focus()
    End Sub

    ''' <summary>
    ''' Shows the material controls, loads the shared special-layer array into CategoryBox, and
    ''' lists the level's recorded particular material in ItemList when it differs from the decoded
    ''' default.
    ''' </summary>
    Private Sub PopulateSpecialLayers()
        ShowLayerMaterialControls()
        ' UBound requires the shared array to exist. An array with no elements gives UBound −1, so
        ' the loop adds nothing.
        For i = 0 To UBound(SharedState.strBijzondereLagenArr)
            CategoryBox.Items.Add(SharedState.strBijzondereLagenArr(i))
        Next

        If Not _drillingLevel.ParticularLayerMaterial = StringDecryptor.DecodeString(1261222979) Then
            ItemList.Items.Add(_drillingLevel.ParticularLayerMaterial)
        End If

        ' SelectFirstItem runs before any placeholder is added, so it sees only the real entries.
        SelectFirstItem()

        If ItemList.Items.Count = 0 Then
            CategoryBox.Focus()
        End If

        ' Adds a decoded placeholder text when no material was listed.
        If ItemList.Items.Count = 0 Then
            ItemList.Items.Add(StringDecoder.Decode(490694680))
        End If

        ModeBox.Focus()
    End Sub
#End Region

#Region "ComboBox manipulation add"

    ''' <summary>
    ''' Shows the drilling-system controls, fills FilterBox with fixed section kinds plus two
    ''' decoded entries, then lists the level's soil-layer description piece by piece in ItemList.
    ''' </summary>
    Private Sub PopulateSectionLists()
        ShowDrillingSystemControls()
        FilterBox.Items.Add("Drilling")
        FilterBox.Items.Add("Bailer")
        FilterBox.Items.Add("Gravel pit")
        FilterBox.Items.Add("Stone")
        FilterBox.Items.Add("Other natural material")
        FilterBox.Items.Add("Plastic")
        FilterBox.Items.Add("Clay")
        FilterBox.Items.Add("Ceramics")
        FilterBox.Items.Add("Cement")
        FilterBox.Items.Add("Other artificial unloose material")
        FilterBox.Items.Add(Resources.StringDecoder2.Decode(1261223367))
        FilterBox.Items.Add(Resources.StringDecoder.GetString(1261223362))

        ' DescribeSoilLayers is evaluated again here and once more for the split. Each call builds
        ' the description from the level anew.
        If Not DrillingHelpers.DescribeSoilLayers(_drillingLevel) = StringDecryptor.DecodeString(1261222979) Then
            ' Splits on a decoded delimiter, and each piece becomes one list item. For example, a
            ' description holding three delimited parts gives three items.
            Dim parts As String() = DrillingHelpers.SplitByDelimiter(DrillingHelpers.DescribeSoilLayers(_drillingLevel), Resources.StringDecoder3.GetString(1261223239))
            For i = 0 To UBound(parts)
                ' When a piece starts with a decoded character, Mid(s, 2, Len − 1) keeps
                ' everything after the first character. A five-character piece becomes four
                ' characters, and a one-character piece becomes an empty string that is still
                ' added.
                If Mid(parts(i), 1, 1) = Resources.StringDecoder.GetString(1261223373) Then
                    parts(i) = Mid(parts(i), 2, Len(parts(i)) - 1)
                End If
                ItemList.Items.Add(parts(i))
            Next
        End If

        SelectFirstItem()

        If ItemList.Items.Count = 0 Then
            FilterBox.Focus()
        End If

        ' As in the other routines, an empty list receives a decoded placeholder before focus
        ' returns to ModeBox.
        If ItemList.Items.Count = 0 Then
            ItemList.Items.Add(Resources.StringDecoder3.GetString(1261223381))
        End If

        ModeBox.Focus()
    End Sub
#End Region
End Class
End Namespace

Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Always returns the given name with a number from 1 upward appended, even when the bare name
    ''' is still free; for example, with "Kelder1" already taken it tests "Kelder1", then "Kelder2",
    ''' and returns "Kelder2".
    ''' </summary>
    Private Function MakeUniqueSpaceName(ByVal strRuimteNaam As String) As String
38:

        ' Counter appended to the base name; it only grows, so the first free number found is also
        ' the lowest one not in use.
        Dim NaamSuffix As Integer
        ' Result starts as the bare name and receives the suffix only after the loop has found a
        ' free number.
        Dim strvolgennaam As String = strRuimteNaam

37:

        ' Numbering starts at 1, so a first copy is never returned without a number.
        NaamSuffix = 1

36:
        ' Candidate base used for testing only; the number is joined on at each test rather than
        ' stored, so the base stays unchanged between tries.
        Dim strNieuweNaam As String = strRuimteNaam

35:
        ' The & operator turns the integer into text, so each pass tests base plus current number
        ' against every room of the current inspection.
        While (Not RuimteNameIsUnique(strNieuweNaam & NaamSuffix))
34:
            ' No upper bound: the loop ends only when RuimteNameIsUnique returns True, and each
            ' room can block at most one number.
            NaamSuffix = NaamSuffix + 1
33:
        End While
32:
        ' Joins the first free number onto the bare name, giving the same text the loop just
        ' tested.
        strvolgennaam += NaamSuffix.ToString

31:
        Return strvolgennaam
    End Function

    ''' <summary>
    ''' Linear scan over the rooms of _currentInspection, comparing the full name with =; an empty
    ''' or missing room list counts as unique, and _currentInspection itself must not be Nothing.
    ''' </summary>
    Public Function RuimteNameIsUnique(ByVal strRuimteNaam As String) As Boolean
21:
        ' Defaults to True, so when there are no rooms to compare every name is accepted.
        Dim ruimteIsUnique As Boolean = True
17:
        ' Guards the loop so an inspection without a room collection does not throw and simply
        ' yields True.
        If _currentInspection.Spaces IsNot Nothing Then
13:
            ' Stops at the first match, so the cost is at most one pass over the rooms.
            For Each ruimte In _currentInspection.Spaces
9:
                ' Exact comparison of the whole name; the name with a suffix, as built in
                ' MakeUniqueSpaceName, is what arrives here.
                If ruimte.Name = strRuimteNaam Then
6:
                    ' One equal name is enough to reject, so duplicates already in the list do not
                    ' change the result.
                    ruimteIsUnique = False
                    Exit For
2:
                End If
1:
            Next
        End If
22:
        ' True only when no room of the inspection carries exactly this name.
        Return ruimteIsUnique

    End Function

    ''' <summary>
    ''' Rebuilds ItemList with one text line per room of _currentInspection; when proje has no room
    ''' collection the list is neither cleared nor filled and keeps its previous lines.
    ''' </summary>
    Private Sub FillSpaceList(ByVal proje As B2B6DataProjectSC540AsbestosInspection)
9:
        If proje.Spaces IsNot Nothing Then
7:
            ' Clearing first keeps repeated calls from adding the same rooms twice.
            ItemList.Items.Clear()
5:
            ' Rows appear in the order of the room collection, so the list index matches the
            ' position of the room in that collection.
            For Each ru In _currentInspection.Spaces
3:
                Dim s As String = Resources.StringDecoder2.Decode(1261222983)
2:
                ' Each row starts with the room ID followed by fixed text; the value assigned to s
                ' just above is replaced here.
                s = ru.ID.ToString & Resources.StringDecoder3.GetString(1261223126)
                ' CombineWithSeparator adds the room name to the row after its own separator text.
                s = [Shared].DrillingHelpers.CombineWithSeparator(s, [Shared].StringDecoder3.DecodeString(490694674), ru.Name)
                ' The room type is added in the same way, so every row carries its fields in a
                ' fixed order: ID, name, type, story.
                s = [Shared].DrillingHelpers.CombineWithSeparator(s, [Shared].StringDecoder2.DecodeString(490695438), ru.Type)
                ' The story passes through NormalizeBlankValue before being joined with a fixed
                ' prefix, so a room without a story still gets a filled-in last field.
                s = [Shared].DrillingHelpers.CombineWithSeparator(s, Resources.StringDecoder3.GetString(1261223022), [Shared].StringDecoder.Decode(490695463) & [Shared].DrillingHelpers.NormalizeBlankValue(ru.Story))
1:
                ' Adds a single text line per room; the list holds only strings, so the room
                ' object itself is not kept in the list.
                ItemList.Items.Add(s)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Puts fixed start text into the inspection label, the room label and the material name box,
    ''' then leaves the remaining field labels to ClearFieldLabels.
    ''' </summary>
    Private Sub SetCaptions()
3:
        Tab2InspectionIdLabel.Text = [Shared].StringDecryptor.DecodeString(1261222979)
2:
        Tab2SpaceNameLabel.Text = Resources.StringDecoder3.GetString(1261222982)
1:
        Tab2MateriaalNaamTextBox.Text = Resources.StringDecoder.GetString(1261222976)
        ' Runs after the three fixed texts are set, so anything it does to field labels comes
        ' last.
        ClearFieldLabels()
    End Sub

    ''' <summary>
    ''' Fills every choice list once with fixed entries; calling it again would add the entries a
    ''' second time because no list is cleared here.
    ''' </summary>
    Private Sub FillLookupItems()

        DiversenComboBox.Items.Add([Shared].StringDecoder.Decode(490694665))
        DiversenComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223555))
        DiversenComboBox.Items.Add(Resources.StringDecoder.GetString(1261223644))
        DiversenComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223486))
        DiversenComboBox.Items.Add([Shared].StringDecoder.Decode(490695462))
        DiversenComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223554))
        DiversenComboBox.Items.Add(Resources.StringDecoder.GetString(1261223647))
        DiversenComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223481))
        DiversenComboBox.Items.Add([Shared].StringDecoder.Decode(490695457))
        DiversenComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223657))
        ' Category list; the entries added here are the texts that LoadTypeOptions compares
        ' against to choose the type entries.
        SpaceDetailComboBox.Items.Add(Resources.StringDecoder.GetString(1261222976))
        SpaceDetailComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223480))
        SpaceDetailComboBox.Items.Add([Shared].StringDecoder.Decode(490695456))
        SpaceDetailComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223565))
        SpaceDetailComboBox.Items.Add(Resources.StringDecoder.GetString(1261223646))
        SpaceDetailComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223483))
        SpaceDetailComboBox.Items.Add([Shared].StringDecoder.Decode(490695459))
        SpaceDetailComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223564))
        SpaceDetailComboBox.Items.Add(Resources.StringDecoder.GetString(1261223641))
        SpaceDetailComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223482))
        SpaceDetailComboBox.Items.Add([Shared].StringDecoder.Decode(490695458))
        SpaceDetailComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223113))
        ' Must follow the category entries so the type list in MaterialComboBox is built for
        ' whatever text the category box shows at this point.
        LoadTypeOptions(SpaceDetailComboBox.Text)
        BindingComboBox.Items.Add(Resources.StringDecoder2.Decode(1261222983))
        BindingComboBox.Items.Add(Resources.StringDecoder.GetString(1261223640))
        BindingComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223621))
        BindingComboBox.Items.Add([Shared].StringDecoder.Decode(490695485))
        ' TypeBox receives its own fixed list, independent of the category chosen.
        TypeBox.Items.Add(Resources.StringDecoder2.Decode(1261222983))
        TypeBox.Items.Add(Resources.StringDecoder.GetString(1261223640))
        TypeBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223620))
        TypeBox.Items.Add([Shared].StringDecoder.Decode(490695484))
        TypeBox.Items.Add(Resources.StringDecoder2.Decode(1261223567))
        TypeBox.Items.Add(Resources.StringDecoder.GetString(1261223643))
        TypeBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223623))
        TypeBox.Items.Add([Shared].StringDecoder.Decode(490695487))
        TypeBox.Items.Add(Resources.StringDecoder2.Decode(1261223566))
        TypeBox.Items.Add(Resources.StringDecoder.GetString(1261223642))
        TypeBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223622))
        TypeBox.Items.Add([Shared].StringDecoder.Decode(490695486))
        TypeBox.Items.Add(Resources.StringDecoder2.Decode(1261223561))
        TypeBox.Items.Add(Resources.StringDecoder.GetString(1261223653))
        TypeBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223617))
        TypeBox.Items.Add([Shared].StringDecoder.Decode(490695481))
        TypeBox.Items.Add(Resources.StringDecoder2.Decode(1261223560))
        TypeBox.Items.Add(Resources.StringDecoder.GetString(1261223652))
        TypeBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223616))
        TypeBox.Items.Add([Shared].StringDecoder.Decode(490695480))
        TypeBox.Items.Add(Resources.StringDecoder2.Decode(1261223563))
        TypeBox.Items.Add(Resources.StringDecoder.GetString(1261223135))
        ' Condition list; its first entry uses the same text as the inspection label start text
        ' set in SetCaptions.
        ConditieComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261222979))
        ConditieComboBox.Items.Add([Shared].StringDecoder.Decode(490695483))
        ConditieComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223562))
        ConditieComboBox.Items.Add(Resources.StringDecoder.GetString(1261223655))
        QuantityUnitComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261222979))
        QuantityUnitComboBox.Items.Add([Shared].StringDecoder.Decode(490695482))
        QuantityUnitComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223573))
        QuantityUnitComboBox.Items.Add(Resources.StringDecoder.GetString(1261223654))
        QuantityUnitComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223619))
        QuantityUnitComboBox.Items.Add([Shared].StringDecoder.Decode(490695074))
        MeetmethodeComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223572))
        MeetmethodeComboBox.Items.Add(Resources.StringDecoder.GetString(1261223649))
        MeetmethodeComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223618))

    End Sub

    ''' <summary>
    ''' Lists the IDs of the current room's materials and selects the entry at intIdx; -1 leaves
    ''' nothing selected, and an index at or past the number of materials makes the standard combo
    ''' box throw.
    ''' </summary>
    Private Sub LoadMaterials(ByVal intIdx As Integer)
        ' Cleared on every call so IDs from a previously shown room do not remain.
        MateriaalIdComboBox.Items.Clear()
        ' A room without a material collection leaves the list empty, and then only -1 is a valid
        ' index.
        If _currentSpace.Materials IsNot Nothing Then
35:
            For Each ru In _currentSpace.Materials
29:
                ' Only the ID is stored, so the list position is the link back to the material in
                ' the room's collection.
                MateriaalIdComboBox.Items.Add(ru.ID)
1:
            Next
        End If
        ' Setting the index after the list is filled means the selection refers to the new
        ' entries; for example, with three materials intIdx 2 selects the last one.
        MateriaalIdComboBox.SelectedIndex = intIdx
    End Sub

    ''' <summary>
    ''' Rebuilds the type list in MaterialComboBox for one category text: one fixed first entry, the
    ''' entries of each matching category block, and one fixed last entry.
    ''' </summary>
    Private Sub LoadTypeOptions(ByVal materiaalType As String)

        ' Clearing first keeps the list from gathering types of several categories when the
        ' category changes.
        MaterialComboBox.Items.Clear()
        ' Resets the box text as well, so a type chosen under the former category is not left
        ' showing.
        MaterialComboBox.Text = Resources.StringDecoder2.Decode(1261222983)
        ' Added before any category block, so it is always the first entry whatever category is
        ' passed.
        MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261222976))

        ' Each block is an exact text match on the category; a category that matches no block
        ' leaves only the first and last entries, so an empty or unknown value yields a two-entry
        ' list.
        If (materiaalType = [Shared].StringDecoder.Decode(490695477)) Then
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223648))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223629))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695476))
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223092))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223651))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223628))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695479))
        End If

        ' The checks are separate If statements rather than ElseIf, so every block is tested in
        ' turn and each one whose text equals the category adds its entries.
        If (materiaalType = Resources.CharTable.Decrypt(1261223632)) Then
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695433))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695467))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223635))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223639))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695432))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695466))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223634))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223638))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695435))
        End If

        If (materiaalType = Resources.StringDecoder2.Decode(1261223565)) Then
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695461))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223645))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223633))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695434))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695460))
        End If

        If (materiaalType = Resources.StringDecoder.GetString(1261223646)) Then
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223644))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223632))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695429))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695463))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223647))
        End If

        If (materiaalType = [Shared].StringDecryptor.DecodeString(1261223483)) Then
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223575))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223650))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223631))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695478))
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223574))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223661))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223630))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695473))
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223569))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223660))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223625))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695472))
        End If

        If (materiaalType = Resources.CharTable.Decrypt(1261223646)) Then
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223568))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223663))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223624))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695475))
        End If

        If (materiaalType = Resources.CharTable.Decrypt(1261223641)) Then
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695428))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695462))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223640))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223635))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695431))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695457))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223643))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223633))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695430))
        End If

        If (materiaalType = Resources.StringDecoder2.Decode(1261223571)) Then
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223627))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695474))
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223092))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223662))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223626))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695501))
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223570))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223657))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223637))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695500))
        End If

        If (materiaalType = Resources.CharTable.Decrypt(1261223642)) Then
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695425))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695456))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223653))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223634))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695424))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490694888))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223640))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223635))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695427))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695459))
            MaterialComboBox.Items.Add(Resources.CharTable.Decrypt(1261223652))
            MaterialComboBox.Items.Add(Resources.StringDecoder3.GetString(1261223645))
            MaterialComboBox.Items.Add([Shared].StringDecoder2.DecodeString(490695426))
            MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695458))
        End If

        If (materiaalType = Resources.StringDecoder.GetString(1261223656)) Then
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695476))
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223581))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223662))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223626))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695503))
            MaterialComboBox.Items.Add(Resources.StringDecoder2.Decode(1261223580))
            MaterialComboBox.Items.Add(Resources.StringDecoder.GetString(1261223659))
            MaterialComboBox.Items.Add([Shared].StringDecryptor.DecodeString(1261223637))
            MaterialComboBox.Items.Add([Shared].StringDecoder.Decode(490695502))
        End If

        ' Added after all category blocks, so it always ends the list whatever the category.
        MaterialComboBox.Items.Add([Shared].StringDecoder3.DecodeString(490695142))
    End Sub

    ''' <summary>
    ''' Shows the current inspection, room and material, then reloads the room's materials; all
    ''' three fields must be set, since each is read without a check.
    ''' </summary>
    Private Sub RefreshDisplay(Optional intMaterialId As Integer = -1)
17:
        ' Shows only the inspection ID, replacing the start text SetCaptions put in this label.
        Tab2InspectionIdLabel.Text = _currentInspection.ID.ToString
15:
        ' The room label is the room ID and name joined by fixed text, so two rooms with the same
        ' name stay distinguishable by ID.
        Tab2SpaceNameLabel.Text = _currentSpace.ID & Resources.CharTable.Decrypt(1261223368) & _currentSpace.Name
14:
        ' Shows the name of the selected material, replacing the start text set by SetCaptions.
        Tab2MateriaalNaamTextBox.Text = _selectedMaterial.MaterialName
8:
        ' Sets the text of DiversenComboBox directly, independent of which of its list entries
        ' is selected.
        DiversenComboBox.Text = Resources.CharTable.Decrypt(1261223626)
7:
        ' Any value of -1 or below is passed on as -1, larger values unchanged; for example -5
        ' becomes -1 and 3 stays 3, so leaving out the argument passes -1.
        LoadSpaceMaterials(_currentSpace, If(intMaterialId > -1, intMaterialId, -1))
5:
    End Sub
End Class
End Namespace

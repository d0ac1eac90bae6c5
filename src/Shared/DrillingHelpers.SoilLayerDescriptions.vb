Imports EvraNo

Namespace [Shared]
Partial Module DrillingHelpers
    ''' <summary>
    ''' Builds the admixture line for one drilling level by walking a fixed list of NB_ fields in
    ''' order, from NB_Mud to NB_Peat. Each field that passes its presence test adds a label and its
    ''' FormatLevel text. A separator block in front of each field joins it to the earlier output.
    ''' The order of the blocks is the order of the text, so moving a field means moving its
    ''' separator block and its append block together.
    ''' </summary>
    Public Function DescribeSoilLayers(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As String

        ' result only ever grows by concatenation from this starting value. No block removes text,
        ' so the return value is this start followed by the present segments in field order.
        Dim result As String = StringDecoder.Decode(490695054)

        ' NB_Mud comes first, so it has no separator block in front of it. Its label comes from
        ' StringDecoder3 resource 1261223901, and FormatLevel renders the field's value after it.
        If level.NB_Mud <> Global.Resources.StringDecoder.GetString(1261222976) Then
            result &= Global.Resources.StringDecoder3.GetString(1261223901) & FormatLevel(level.NB_Mud)
        End If

        ' This is the separator rule for every later field. A separator is appended only when
        ' result already differs from the reference string and the next field, here NB_IronOre,
        ' differs from its own reference. That way a skipped field never leaves a stray separator.
        ' VB's And evaluates both comparisons every time. Example: with Mud and IronOre both
        ' filled, the text is Mud label, FormatLevel(Mud), separator, IronOre label,
        ' FormatLevel(IronOre); with IronOre unfilled, only the Mud segment appears.
        If Not (result = StringDecryptor.DecodeString(1261222979)) And Not (level.NB_IronOre = StringDecoder2.DecodeString(490695055)) Then
            result &= Global.Resources.StringDecoder2.Decode(1261223583)
        End If

        ' This presence test and the one in the separator block above use different resource
        ' lookups. They must keep resolving to the same value, or a separator can appear without
        ' its segment, or a segment without its separator.
        If level.NB_IronOre <> StringDecoder3.DecodeString(490695052) Then
            result &= Global.Resources.StringDecoder2.Decode(1261223365) & FormatLevel(level.NB_IronOre)
        End If

        ' The separator blocks rotate through a small set of resource IDs; for example, 490695438
        ' is used here and again before NB_Peat. Fields that share an ID share the same joining
        ' text.
        If Not (result = Global.Resources.CharTable.Decrypt(1261222980)) And Not (level.NB_Roots = Global.Resources.StringDecoder.GetString(1261222976)) Then
            result &= StringDecoder2.DecodeString(490695438)
        End If

        If level.NB_Roots <> StringDecryptor.DecodeString(1261222979) Then
            result &= StringDecoder2.DecodeString(490694857) & FormatLevel(level.NB_Roots)
        End If

        If Not (result = StringDecoder.Decode(490695054)) And Not (level.NB_PlantsRemainder = StringDecoder3.DecodeString(490695052)) Then
            result &= Global.Resources.StringDecoder.GetString(1261223160)
        End If

        If level.NB_PlantsRemainder <> Global.Resources.CharTable.Decrypt(1261222980) Then
            result &= Global.Resources.StringDecoder.GetString(1261223905) & FormatLevel(level.NB_PlantsRemainder)
        End If

        If Not (result = Global.Resources.StringDecoder3.GetString(1261222982)) And Not (level.NB_Shells = StringDecryptor.DecodeString(1261222979)) Then
            result &= StringDecoder3.DecodeString(490694674)
        End If

        If level.NB_Shells <> StringDecoder.Decode(490695054) Then
            result &= StringDecoder3.DecodeString(490694666) & FormatLevel(level.NB_Shells)
        End If

        ' NB_Boulders follows the same pair of blocks: a separator that depends on the boulder
        ' field, then the label and FormatLevel text.
        If Not (result = Global.Resources.StringDecoder2.Decode(1261222983)) And Not (level.NB_Boulders = Global.Resources.CharTable.Decrypt(1261222980)) Then
            result &= StringDecryptor.DecodeString(1261223192)
        End If

        If level.NB_Boulders <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            result &= StringDecryptor.DecodeString(1261223713) & FormatLevel(level.NB_Boulders)
        End If

        If Not (result = StringDecoder2.DecodeString(490695055)) And Not (level.NB_Shingle = StringDecoder.Decode(490695054)) Then
            result &= Global.Resources.CharTable.Decrypt(1261223654)
        End If

        If level.NB_Shingle <> Global.Resources.StringDecoder2.Decode(1261222983) Then
            result &= Global.Resources.CharTable.Decrypt(1261223187) & FormatLevel(level.NB_Shingle)
        End If

        ' The separator before NB_Sand looks ahead at NB_Sand itself, not at NB_Shingle, so an
        ' empty shingle entry does not block the sand segment from being joined.
        If Not (result = Global.Resources.StringDecoder.GetString(1261222976)) And Not (level.NB_Sand = Global.Resources.StringDecoder3.GetString(1261222982)) Then
            result &= StringDecoder.Decode(490695497)
        End If

        If level.NB_Sand <> StringDecoder2.DecodeString(490695055) Then
            result &= StringDecoder.Decode(490694866) & FormatLevel(level.NB_Sand)
        End If

        If Not (result = StringDecoder3.DecodeString(490695052)) And Not (level.NB_Loam = Global.Resources.StringDecoder2.Decode(1261222983)) Then
            result &= Global.Resources.StringDecoder3.GetString(1261223022)
        End If

        If level.NB_Loam <> Global.Resources.StringDecoder.GetString(1261222976) Then
            result &= Global.Resources.StringDecoder3.GetString(1261223900) & FormatLevel(level.NB_Loam)
        End If

        ' NB_Clay reuses separator resource 1261223583, the same one that stands before
        ' NB_IronOre.
        If Not (result = StringDecryptor.DecodeString(1261222979)) And Not (level.NB_Clay = StringDecoder2.DecodeString(490695055)) Then
            result &= Global.Resources.StringDecoder2.Decode(1261223583)
        End If

        If level.NB_Clay <> StringDecoder3.DecodeString(490695052) Then
            result &= Global.Resources.StringDecoder2.Decode(1261223367) & FormatLevel(level.NB_Clay)
        End If

        If Not (result = Global.Resources.CharTable.Decrypt(1261222980)) And Not (level.NB_Peat = Global.Resources.StringDecoder.GetString(1261222976)) Then
            result &= StringDecoder2.DecodeString(490695438)
        End If

        ' NB_Peat is the last entry. Separators are only written ahead of a following segment, so
        ' the result never ends with a separator.
        If level.NB_Peat <> StringDecryptor.DecodeString(1261222979) Then
            result &= StringDecoder2.DecodeString(490694856) & FormatLevel(level.NB_Peat)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds the contamination line for one level using the same separator-then-segment pattern,
    ''' from Ammonia to PID. It differs from the admixture line in two places: the free-text smell
    ''' entry and the PID reading.
    ''' </summary>
    Public Function DescribeContaminants(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As String

        Dim result As String = StringDecoder2.DecodeString(490695055)

        ' Ammonia is the first entry, so, like NB_Mud, it has no separator block.
        If level.Ammonia <> Global.Resources.CharTable.Decrypt(1261222980) Then
            result &= Global.Resources.StringDecoder.GetString(1261223227) & FormatLevel(level.Ammonia)
        End If

        ' The separator resource IDs here repeat the same rotation as the admixture function;
        ' 490694674, for example, also stands before NB_Shells.
        If Not (result = Global.Resources.StringDecoder3.GetString(1261222982)) And Not (level.Petrol = StringDecryptor.DecodeString(1261222979)) Then
            result &= StringDecoder3.DecodeString(490694674)
        End If

        If level.Petrol <> StringDecoder.Decode(490695054) Then
            result &= StringDecoder3.DecodeString(490695246) & FormatLevel(level.Petrol)
        End If

        If Not (result = Global.Resources.StringDecoder2.Decode(1261222983)) And Not (level.Diesel = Global.Resources.CharTable.Decrypt(1261222980)) Then
            result &= StringDecryptor.DecodeString(1261223192)
        End If

        If level.Diesel <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            result &= StringDecryptor.DecodeString(1261223712) & FormatLevel(level.Diesel)
        End If

        If Not (result = StringDecoder2.DecodeString(490695055)) And Not (level.Oil = StringDecoder.Decode(490695054)) Then
            result &= Global.Resources.CharTable.Decrypt(1261223654)
        End If

        If level.Oil <> Global.Resources.StringDecoder2.Decode(1261222983) Then
            result &= Global.Resources.CharTable.Decrypt(1261223373) & FormatLevel(level.Oil)
        End If

        If Not (result = Global.Resources.StringDecoder.GetString(1261222976)) And Not (level.Aromatics = Global.Resources.StringDecoder3.GetString(1261222982)) Then
            result &= StringDecoder.Decode(490695497)
        End If

        If level.Aromatics <> StringDecoder2.DecodeString(490695055) Then
            result &= StringDecoder.Decode(490695211) & FormatLevel(level.Aromatics)
        End If

        If Not (result = StringDecoder3.DecodeString(490695052)) And Not (level.Creosote = Global.Resources.StringDecoder2.Decode(1261222983)) Then
            result &= Global.Resources.StringDecoder3.GetString(1261223022)
        End If

        If level.Creosote <> Global.Resources.StringDecoder.GetString(1261222976) Then
            result &= Global.Resources.StringDecoder3.GetString(1261223903) & FormatLevel(level.Creosote)
        End If

        If Not (result = StringDecryptor.DecodeString(1261222979)) And Not (level.Soap = StringDecoder2.DecodeString(490695055)) Then
            result &= Global.Resources.StringDecoder2.Decode(1261223583)
        End If

        If level.Soap <> StringDecoder3.DecodeString(490695052) Then
            result &= Global.Resources.StringDecoder2.Decode(1261223809) & FormatLevel(level.Soap)
        End If

        If Not (result = Global.Resources.CharTable.Decrypt(1261222980)) And Not (level.Solvent = Global.Resources.StringDecoder.GetString(1261222976)) Then
            result &= StringDecoder2.DecodeString(490695438)
        End If

        If level.Solvent <> StringDecryptor.DecodeString(1261222979) Then
            result &= StringDecoder2.DecodeString(490695184) & FormatLevel(level.Solvent)
        End If

        If Not (result = StringDecoder.Decode(490695054)) And Not (level.H2S = StringDecoder3.DecodeString(490695052)) Then
            result &= Global.Resources.StringDecoder.GetString(1261223160)
        End If

        If level.H2S <> Global.Resources.CharTable.Decrypt(1261222980) Then
            result &= Global.Resources.StringDecoder.GetString(1261223904) & FormatLevel(level.H2S)
        End If

        ' The separator for the free-text smell depends on SmellDifferentText, not on
        ' SmellDifferent.
        If Not (result = Global.Resources.StringDecoder3.GetString(1261222982)) And Not (level.SmellDifferentText = StringDecryptor.DecodeString(1261222979)) Then
            result &= StringDecoder3.DecodeString(490694674)
        End If

        If level.SmellDifferentText <> StringDecoder.Decode(490695054) Then
            ' The typed SmellDifferentText serves as the label itself, and the level comes from
            ' the separate SmellDifferent field. A SmellDifferent value without any text is
            ' therefore never written.
            result &= level.SmellDifferentText & FormatLevel(level.SmellDifferent)
        End If

        If Not (result = StringDecoder3.DecodeString(490695052)) And Not (level.Oilpan = Global.Resources.StringDecoder2.Decode(1261222983)) Then
            result &= Global.Resources.StringDecoder3.GetString(1261223022)
        End If

        ' Oilpan uses label resource 1261223902 and otherwise follows the standard pattern.
        If level.Oilpan <> Global.Resources.StringDecoder.GetString(1261222976) Then
            result &= Global.Resources.StringDecoder3.GetString(1261223902) & FormatLevel(level.Oilpan)
        End If

        If Not (result = StringDecryptor.DecodeString(1261222979)) And Not (level.PID = StringDecoder2.DecodeString(490695055)) Then
            result &= Global.Resources.StringDecoder2.Decode(1261223583)
        End If

        If level.PID <> StringDecoder3.DecodeString(490695052) Then
            ' PID is the only entry not passed through FormatLevel. The raw PID value and PIDUnit
            ' are placed between three resource strings, so the reading appears exactly as stored.
            ' PIDUnit has no check of its own and is written whenever PID passes its test.
            result = result & Global.Resources.StringDecoder3.GetString(1261223897) & level.PID & Global.Resources.StringDecoder2.Decode(1261222967) & level.PIDUnit & StringDecoder2.DecodeString(490694664)
        End If

        ' The contamination line is returned as built, with separators only between present
        ' entries.
        Return result
    End Function
End Module
End Namespace

Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary

Imports EvraNo
Imports EvraNo.B2B6SharedProcedures
Imports EvraNo.B2B5sSharedProcedures
Imports System.Net.Mail
Imports EASendMailCF20.Pop3

Namespace [Shared]
Partial Module DrillingHelpers
    ''' <summary>
    ''' Builds one line listing each fluid contaminant recorded on the layer, in a fixed order, as
    ''' its looked-up name followed by FormatLevel of its intensity value. A decoded piece is added
    ''' before an item only when text has already been written and that item is present, so the
    ''' result never starts or ends with one and is empty when nothing was recorded. In VB a Nothing
    ''' string compares equal to String.Empty, so unset fields are skipped just like blank ones.
    ''' </summary>
    Public Function DescribeFluids(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As String

        Dim str As String = String.Empty
        ' Ammonia needs no check for earlier text because it is always the first item written.
        If level.Ammonia <> String.Empty Then
            str = str & rm.GetString("Amonijak") & FormatLevel(level.Ammonia)
        End If
        If str <> String.Empty And level.Petrol <> String.Empty Then
            str = str & StringDecoder.Decode(490695497)
        End If
        If level.Petrol <> String.Empty Then
            str = str & rm.GetString("Benzin") & FormatLevel(level.Petrol)
        End If
        If str <> String.Empty And level.Diesel <> String.Empty Then
            str = str & Global.Resources.StringDecoder3.GetString(1261223022)
        End If
        If level.Diesel <> String.Empty Then
            str = str & rm.GetString("Gorivo_za_dizelske_motore") & FormatLevel(level.Diesel)
        End If
        If str <> String.Empty And level.Oil <> String.Empty Then
            str = str & Global.Resources.StringDecoder2.Decode(1261223583)
        End If
        If level.Oil <> String.Empty Then
            str = str & rm.GetString("Nafta_naftni_derivati") & FormatLevel(level.Oil)
        End If
        If str <> String.Empty And level.Aromatics <> String.Empty Then
            str = str & StringDecoder2.DecodeString(490695438)
        End If
        If level.Aromatics <> String.Empty Then
            str = str & rm.GetString("Aromatske_vrbine") & FormatLevel(level.Aromatics)
        End If
        If str <> String.Empty And level.Creosote <> String.Empty Then
            str = str & Global.Resources.StringDecoder.GetString(1261223160)
        End If
        If level.Creosote <> String.Empty Then
            str = str & rm.GetString("Katran") & FormatLevel(level.Creosote)
        End If
        If str <> String.Empty And level.Soap <> String.Empty Then
            str = str & StringDecoder3.DecodeString(490694674)
        End If
        If level.Soap <> String.Empty Then
            str = str & rm.GetString("Sapun") & FormatLevel(level.Soap)
        End If
        If str <> String.Empty And level.Solvent <> String.Empty Then
            str = str & StringDecryptor.DecodeString(1261223192)
        End If
        If level.Solvent <> String.Empty Then
            str = str & rm.GetString("Otapala") & FormatLevel(level.Solvent)
        End If
        If str <> String.Empty And level.H2S <> String.Empty Then
            str = str & Global.Resources.CharTable.Decrypt(1261223654)
        End If
        If level.H2S <> String.Empty Then
            str = str & rm.GetString("H2S") & FormatLevel(level.H2S)
        End If
        ' The free-text smell comes last. Its typed text takes the place of a looked-up name, and
        ' its intensity is read from the separate SmellDifferent field.
        If str <> String.Empty And level.SmellDifferentText <> String.Empty Then
            str = str & StringDecoder.Decode(490695497)
        End If
        If level.SmellDifferentText <> String.Empty Then
            str = str & level.SmellDifferentText & FormatLevel(level.SmellDifferent)
        End If

        Return str
    End Function

    ''' <summary>
    ''' Follows the same pattern as DescribeFluids for solid items, ending with up to three
    ''' user-defined deviations. Each deviation is written only if its text field is set, and that
    ''' text is used exactly as typed.
    ''' </summary>
    Public Function DescribeSolids(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As String

        Dim str As String = String.Empty
        If level.CoalAviAsh <> String.Empty Then
            str = str & rm.GetString("Elektroflterski_pepeo_nastao_sagorijevanjem_uglena") & FormatLevel(level.CoalAviAsh)
        End If
        If str <> String.Empty And level.Debris <> String.Empty Then
            str = str & StringDecoder2.DecodeString(490695438)
        End If
        If level.Debris <> String.Empty Then
            str = str & rm.GetString("Ostali_krutni_otpad") & FormatLevel(level.Debris)
        End If
        If str <> String.Empty And level.Timber <> String.Empty Then
            str = str & Global.Resources.StringDecoder.GetString(1261223160)
        End If
        If level.Timber <> String.Empty Then
            str = str & rm.GetString("Drvo") & FormatLevel(level.Timber)
        End If
        If str <> String.Empty And level.Charcoal <> String.Empty Then
            str = str & StringDecoder3.DecodeString(490694674)
        End If
        If level.Charcoal <> String.Empty Then
            str = str & rm.GetString("Drveni_ugljen") & FormatLevel(level.Charcoal)
        End If
        If str <> String.Empty And level.Metal <> String.Empty Then
            str = str & StringDecryptor.DecodeString(1261223192)
        End If
        If level.Metal <> String.Empty Then
            str = str & rm.GetString("Metal") & FormatLevel(level.Metal)
        End If
        If str <> String.Empty And level.Slag <> String.Empty Then
            str = str & Global.Resources.CharTable.Decrypt(1261223654)
        End If
        If level.Slag <> String.Empty Then
            str = str & rm.GetString("Namuliska") & FormatLevel(level.Slag)
        End If
        If str <> String.Empty And level.SyntheticMaterials <> String.Empty Then
            str = str & StringDecoder.Decode(490695497)
        End If
        If level.SyntheticMaterials <> String.Empty Then
            str = str & rm.GetString("Sintetiki_materijali_guma_polimeri") & FormatLevel(level.SyntheticMaterials)
        End If
        If str <> String.Empty And level.Trash <> String.Empty Then
            str = str & Global.Resources.StringDecoder3.GetString(1261223022)
        End If
        If level.Trash <> String.Empty Then
            str = str & rm.GetString("Opasni_kunalni_otpad") & FormatLevel(level.Trash)
        End If
        ' Each deviation is keyed on its Text field, not its level. A deviation with a level but
        ' no text is left out entirely, and one with text but an unmatched level appears without
        ' an intensity label.
        If str <> String.Empty And level.DeviationDifferent1Text <> String.Empty Then
            str = str & Global.Resources.StringDecoder2.Decode(1261223583)
        End If
        If level.DeviationDifferent1Text <> String.Empty Then
            str = str & level.DeviationDifferent1Text & FormatLevel(level.DeviationDifferent1)
        End If
        If str <> String.Empty And level.DeviationDifferent2Text <> String.Empty Then
            str = str & StringDecryptor.DecodeString(1261223192)
        End If
        If level.DeviationDifferent2Text <> String.Empty Then
            str = str & level.DeviationDifferent2Text & FormatLevel(level.DeviationDifferent2)
        End If
        If str <> String.Empty And level.DeviationDifferent3Text <> String.Empty Then
            str = str & Global.Resources.StringDecoder2.Decode(1261223583)
        End If
        If level.DeviationDifferent3Text <> String.Empty Then
            str = str & level.DeviationDifferent3Text & FormatLevel(level.DeviationDifferent3)
        End If

        Return str
    End Function

    ''' <summary>
    ''' Maps a stored intensity value to its report label by comparing it against seven decoded
    ''' values in turn. The tests are separate Ifs rather than ElseIf, so every comparison runs and
    ''' the last match wins. Any value that matches none, including an empty one, returns
    ''' String.Empty, which leaves the item's name with no label after it.
    ''' </summary>
    Public Function FormatLevel(ByVal s As String) As String
        Dim str As String = String.Empty

        ' Both the accepted values and their labels come from decoder calls, so changing what is
        ' recognised means changing these calls rather than anything else in the method.
        If s = Global.Resources.StringDecoder3.GetString(1261223899) Then str = StringDecoder2.DecodeString(490695186)
        If s = StringDecoder.Decode(490695204) Then str = Global.Resources.StringDecoder2.Decode(1261223810)
        If s = Global.Resources.CharTable.Decrypt(1261223904) Then str = Global.Resources.StringDecoder3.GetString(1261223898)
        If s = StringDecryptor.DecodeString(1261223714) Then str = StringDecoder.Decode(490695207)
        If s = StringDecoder3.DecodeString(490695243) Then str = Global.Resources.CharTable.Decrypt(1261223907)
        If s = Global.Resources.StringDecoder.GetString(1261223917) Then str = StringDecryptor.DecodeString(1261223725)
        If s = StringDecoder2.DecodeString(490695213) Then str = StringDecoder3.DecodeString(490695242)

        Return str
    End Function
End Module
End Namespace

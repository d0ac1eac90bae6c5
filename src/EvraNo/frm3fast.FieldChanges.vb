Namespace EvraNo
Partial Public Class frm3fast
    Inherits Form


    ''' <summary>
    ''' Copies the form's entries into _drillingLevel one property at a time. Each property is
    ''' written only when its stored value differs from the new one, and each such write calls
    ''' MarkDataChanged, so confirming an untouched form leaves the project unmarked. Depths and
    ''' fractions are stored as raw text, with no numeric check here.
    ''' </summary>
    Private Sub ApplyFieldChanges()
        ' When the drilling's HandheldEditLock equals this decoded value, the method leaves before
        ' any property is compared or written, so nothing on the layer changes and MarkDataChanged
        ' is never called.
        If _drilling.HandheldEditLock = Global.[Shared].StringDecoder.Decode(490695049) Then
            Exit Sub
        End If

        ' DepthFromTextBox holds the top depth and DepthToTextBox the bottom depth. They are copied
        ' independently, so a top below the bottom is not rejected here.
        If _drillingLevel.DepthTop <> DepthFromTextBox.Text Then
            _drillingLevel.DepthTop = DepthFromTextBox.Text
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If _drillingLevel.DepthBottom <> DepthToTextBox.Text Then
            _drillingLevel.DepthBottom = DepthToTextBox.Text
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        ' GravelTextBox feeds the Shingle fraction here, and the same text also decides below which
        ' median field receives the soil choice.
        If _drillingLevel.Shingle <> GravelTextBox.Text Then
            _drillingLevel.Shingle = GravelTextBox.Text
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If _drillingLevel.Peat <> PeatTextBox.Text Then
            _drillingLevel.Peat = PeatTextBox.Text
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If _drillingLevel.Clay <> ClayTextBox.Text Then
            _drillingLevel.Clay = ClayTextBox.Text
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If _drillingLevel.Loam <> LoamTextBox.Text Then
            _drillingLevel.Loam = LoamTextBox.Text
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        ' The parsed shingle value chooses which median field gets the SoilComboBox choice. For
        ' example, "25" parses to 25, which is at most 30, so MedianSand takes the translated name
        ' and MedianShingle a fixed decoded value. "45" parses to 45, so the second branch runs
        ' and the roles swap.
        If Global.[Shared].DrillingHelpers.ParseIntegerSafe(GravelTextBox.Text) <= 30 Then
            ' TranslateDrillingName runs twice, once for the comparison and once for the stored
            ' value, so it must give the same result for the same text.
            If _drillingLevel.MedianSand <> Global.[Shared].DrillingHelpers.TranslateDrillingName(SoilComboBox.Text) Then
                _drillingLevel.MedianSand = Global.[Shared].DrillingHelpers.TranslateDrillingName(SoilComboBox.Text)
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If

            ' The median field that does not receive the soil choice is set to a fixed decoded
            ' value.
            If _drillingLevel.MedianShingle <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                _drillingLevel.MedianShingle = Global.[Shared].StringDecryptor.DecodeString(1261222979)
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If
        End If

        ' This test is the complement of the one above for the same parsed integer, so for a given
        ' parse result exactly one of the two branches runs.
        If Global.[Shared].DrillingHelpers.ParseIntegerSafe(GravelTextBox.Text) > 30 Then
            ' In this branch MedianSand receives a fixed decoded value and MedianShingle receives
            ' the translated soil choice.
            If _drillingLevel.MedianSand <> Global.Resources.StringDecoder3.GetString(1261222982) Then

                _drillingLevel.MedianSand = Global.[Shared].StringDecoder3.DecodeString(490695052)
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If

            If _drillingLevel.MedianShingle <> Global.[Shared].DrillingHelpers.TranslateDrillingName(SoilComboBox.Text) Then
                _drillingLevel.MedianShingle = Global.[Shared].DrillingHelpers.TranslateDrillingName(SoilComboBox.Text)
                Global.[Shared].DrillingHelpers.MarkDataChanged()
            End If

        End If

        ' Each LevelBox choice maps to one PrimaryColour value. The second condition skips the
        ' write when the colour already holds that value, so MarkDataChanged only fires on a real
        ' change. Because VB's And does not short-circuit, both decode calls run on every check.
        ' The checks are separate Ifs, not ElseIf, so all eleven are evaluated. A LevelBox text
        ' that matches none of them leaves PrimaryColour unchanged.
        If LevelBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223212) And _drillingLevel.PrimaryColour <> Global.Resources.StringDecoder3.GetString(1261223059) Then
            _drillingLevel.PrimaryColour = Global.Resources.CharTable.Decrypt(1261223068)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694851) And _drillingLevel.PrimaryColour <> Global.[Shared].StringDecryptor.DecodeString(1261223215) Then
            _drillingLevel.PrimaryColour = Global.Resources.StringDecoder.GetString(1261223219)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.[Shared].StringDecoder.Decode(490695033) And _drillingLevel.PrimaryColour <> Global.[Shared].StringDecoder2.DecodeString(490694982) Then
            _drillingLevel.PrimaryColour = Global.Resources.StringDecoder3.GetString(1261223217)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694893) And _drillingLevel.PrimaryColour <> Global.[Shared].StringDecoder.Decode(490695024) Then
            _drillingLevel.PrimaryColour = Global.[Shared].StringDecryptor.DecodeString(1261223084)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.Resources.StringDecoder2.Decode(1261223208) And _drillingLevel.PrimaryColour <> Global.[Shared].StringDecoder3.DecodeString(490694892) Then
            _drillingLevel.PrimaryColour = Global.[Shared].StringDecoder2.DecodeString(490694977)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.Resources.CharTable.Decrypt(1261223194) And _drillingLevel.PrimaryColour <> Global.Resources.StringDecoder2.Decode(1261223073) Then
            _drillingLevel.PrimaryColour = Global.[Shared].StringDecoder.Decode(490694796)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.Resources.StringDecoder.GetString(1261223218) And _drillingLevel.PrimaryColour <> Global.Resources.CharTable.Decrypt(1261223070) Then
            _drillingLevel.PrimaryColour = Global.[Shared].StringDecoder3.DecodeString(490694984)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.Resources.StringDecoder3.GetString(1261223043) And _drillingLevel.PrimaryColour <> Global.Resources.StringDecoder.GetString(1261223229) Then
            _drillingLevel.PrimaryColour = Global.Resources.StringDecoder2.Decode(1261223072)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223214) And _drillingLevel.PrimaryColour <> Global.Resources.StringDecoder3.GetString(1261223068) Then
            _drillingLevel.PrimaryColour = Global.Resources.CharTable.Decrypt(1261223065)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694850) And _drillingLevel.PrimaryColour <> Global.[Shared].StringDecryptor.DecodeString(1261223209) Then
            _drillingLevel.PrimaryColour = Global.Resources.StringDecoder.GetString(1261223228)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If LevelBox.Text = Global.[Shared].StringDecoder.Decode(490695054) And _drillingLevel.PrimaryColour <> Global.[Shared].StringDecoder2.DecodeString(490695055) Then
            _drillingLevel.PrimaryColour = Global.Resources.StringDecoder3.GetString(1261222982)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If


        ' TypeBox chooses PrimaryColourIntensity from three decoded choices, using the same
        ' compare-then-write pattern. Text matching none of them leaves the intensity as it was.
        If TypeBox.Text = Global.[Shared].StringDecoder3.DecodeString(490695052) And _drillingLevel.PrimaryColourIntensity <> Global.[Shared].StringDecoder.Decode(490695054) Then
            _drillingLevel.PrimaryColourIntensity = Global.[Shared].StringDecryptor.DecodeString(1261222979)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If TypeBox.Text = Global.Resources.StringDecoder2.Decode(1261223211) And _drillingLevel.PrimaryColourIntensity <> Global.[Shared].StringDecoder3.DecodeString(490694895) Then
            _drillingLevel.PrimaryColourIntensity = Global.[Shared].StringDecoder2.DecodeString(490694983)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If TypeBox.Text = Global.Resources.CharTable.Decrypt(1261223205) And _drillingLevel.PrimaryColourIntensity <> Global.Resources.StringDecoder2.Decode(1261223210) Then
            _drillingLevel.PrimaryColourIntensity = Global.[Shared].StringDecoder.Decode(490694903)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        ' YearBox chooses SecundairyColour through eleven checks laid out like the primary colour
        ' checks. Each check writes only when the stored colour differs, and unmatched text
        ' changes nothing.
        If YearBox.Text = Global.Resources.StringDecoder.GetString(1261223231) And _drillingLevel.SecundairyColour <> Global.Resources.CharTable.Decrypt(1261223068) Then
            _drillingLevel.SecundairyColour = Global.[Shared].StringDecoder3.DecodeString(490694962)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.Resources.StringDecoder3.GetString(1261223053) And _drillingLevel.SecundairyColour <> Global.Resources.StringDecoder.GetString(1261223219) Then
            _drillingLevel.SecundairyColour = Global.Resources.StringDecoder2.Decode(1261223079)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223208) And _drillingLevel.SecundairyColour <> Global.Resources.StringDecoder3.GetString(1261223217) Then
            _drillingLevel.SecundairyColour = Global.Resources.CharTable.Decrypt(1261223204)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.[Shared].StringDecoder2.DecodeString(490694877) And _drillingLevel.SecundairyColour <> Global.[Shared].StringDecryptor.DecodeString(1261223084) Then
            _drillingLevel.SecundairyColour = Global.Resources.StringDecoder.GetString(1261223080)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.[Shared].StringDecoder.Decode(490694902) And _drillingLevel.SecundairyColour <> Global.[Shared].StringDecoder2.DecodeString(490694977) Then
            _drillingLevel.SecundairyColour = Global.Resources.StringDecoder3.GetString(1261223063)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694965) And _drillingLevel.SecundairyColour <> Global.[Shared].StringDecoder.Decode(490694796) Then
            _drillingLevel.SecundairyColour = Global.[Shared].StringDecryptor.DecodeString(1261223087)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.Resources.StringDecoder2.Decode(1261223221) And _drillingLevel.SecundairyColour <> Global.[Shared].StringDecoder3.DecodeString(490694984) Then
            _drillingLevel.SecundairyColour = Global.[Shared].StringDecoder2.DecodeString(490694876)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.Resources.CharTable.Decrypt(1261223207) And _drillingLevel.SecundairyColour <> Global.Resources.StringDecoder2.Decode(1261223220) Then
            _drillingLevel.SecundairyColour = Global.[Shared].StringDecoder.Decode(490694897)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.Resources.StringDecoder.GetString(1261223230) And _drillingLevel.SecundairyColour <> Global.Resources.CharTable.Decrypt(1261223065) Then
            _drillingLevel.SecundairyColour = Global.[Shared].StringDecoder3.DecodeString(490694991)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.Resources.StringDecoder3.GetString(1261223216) And _drillingLevel.SecundairyColour <> Global.Resources.StringDecoder.GetString(1261223228) Then
            _drillingLevel.SecundairyColour = Global.Resources.StringDecoder2.Decode(1261223075)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If YearBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261222979) And _drillingLevel.SecundairyColour <> Global.Resources.StringDecoder3.GetString(1261222982) Then
            _drillingLevel.SecundairyColour = Global.Resources.CharTable.Decrypt(1261222980)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        ' RegionBox chooses SecundairyColourIntensity from three decoded choices. This is the last
        ' property copied, and as with the others, an unmatched entry keeps the stored value.
        If RegionBox.Text = Global.[Shared].StringDecoder2.DecodeString(490695055) And _drillingLevel.SecundairyColourIntensity <> Global.[Shared].StringDecryptor.DecodeString(1261222979) Then
            _drillingLevel.SecundairyColourIntensity = Global.Resources.StringDecoder.GetString(1261222976)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If RegionBox.Text = Global.[Shared].StringDecoder.Decode(490695031) And _drillingLevel.SecundairyColourIntensity <> Global.[Shared].StringDecoder2.DecodeString(490694983) Then
            _drillingLevel.SecundairyColourIntensity = Global.Resources.StringDecoder3.GetString(1261223071)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If

        If RegionBox.Text = Global.[Shared].StringDecoder3.DecodeString(490694981) And _drillingLevel.SecundairyColourIntensity <> Global.[Shared].StringDecoder.Decode(490694903) Then
            _drillingLevel.SecundairyColourIntensity = Global.[Shared].StringDecryptor.DecodeString(1261223074)
            Global.[Shared].DrillingHelpers.MarkDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Finds the drilling's level with the highest ID and checks its Bounced field against a
    ''' decoded value. On a match it warns the user and returns True; otherwise it returns False and
    ''' shows nothing. It reads only _drilling, never _drillingLevel, so the level checked is the
    ''' highest-ID one whichever layer is being edited.
    ''' </summary>
    Private Function ShowBouncedNotice() As Boolean
        Dim lastLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
        ' GetMaxLevelId gives the highest level ID in _drilling, and FindDrillingLevel returns the
        ' level with that ID. For example, with levels 1, 2 and 3, level 3 is checked. This result
        ' replaces the instance created on the line above.
        lastLevel = Global.[Shared].DrillingHelpers.FindDrillingLevel(Global.[Shared].DrillingHelpers.GetMaxLevelId(_drilling), _drilling)

        If lastLevel.Bounced = Global.Resources.StringDecoder3.GetString(1261223134) Then
            ' The message is built as a decoded prefix, the level's ID, then a decoded suffix. It
            ' is shown with the exclamation icon and the shared dialog title, and MsgBox blocks
            ' until the user dismisses it.
            MsgBox(Global.[Shared].StringDecoder2.DecodeString(490694879) & lastLevel.ID & Global.[Shared].StringDecoder2.DecodeString(490694878), MsgBoxStyle.Exclamation, Global.[Shared].SharedState.strDialogTitle)
            ' True tells the caller that the bounced warning was shown.
            Return True
        End If

        ' The highest-ID level is not marked bounced, so no dialog appears.
        Return False
    End Function
End Class
End Namespace

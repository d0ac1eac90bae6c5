Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits Form

    ''' <summary>
    ''' Copies curDrilling into the controls. Several button captions chosen here are later read
    ''' back by SaveDrillingData, by their first character, to decide how each value is rebuilt.
    ''' </summary>
    Private Sub LoadDrillingData(index As Integer)
        ' Held False for the whole fill and set back to True only at the very end.
        SharedState.blnComboBoxChanged = False
        RegionLabel.Text = curDrilling.ID.ToString()
        WebsiteLabel.Text = curDrilling.DrillingName
        ' Falls back in three steps: the drilling's own value if it differs from a decoded
        ' constant, else the shared strReferentieNiveau if that differs from another constant,
        ' else a decoded default. The next line repeats this pattern with strMaaiveldType.
        CategoryComboBox2.Text = If(curDrilling.ReferenceSurface <> [Shared].StringDecoder.Decode(490695054), curDrilling.ReferenceSurface, If(SharedState.strReferentieNiveau <> Global.Resources.StringDecoder3.GetString(1261222982), SharedState.strReferentieNiveau, [Shared].StringDecoder2.DecodeString(490694815)))
        StatusComboBox.Text = If(curDrilling.SurfaceType <> [Shared].StringDecoder2.DecodeString(490695055), curDrilling.SurfaceType, If(SharedState.strMaaiveldType <> Global.Resources.StringDecoder.GetString(1261222976), SharedState.strMaaiveldType, [Shared].StringDecryptor.DecodeString(1261222979)))
        ' One stored string is split across two boxes by two helper calls. SaveDrillingData later
        ' joins the boxes back together.
        GroundLevelTextBox.Text = DrillingHelpers.ExtractIdentifier(curDrilling.SurfaceLevel)
        GroundLevelDecimalTextBox.Text = DrillingHelpers.ExtractSegment(curDrilling.SurfaceLevel, 1)

        ' The caption picked here matters beyond display: SaveDrillingData tests the first
        ' character of GroundLevelPlusMinusButton.Text to choose how SurfaceLevel is composed.
        If DrillingHelpers.NormalizeFileName(curDrilling.SurfaceLevel) <> [Shared].StringDecryptor.DecodeString(1261223247) Then
            GroundLevelPlusMinusButton.Text = [Shared].StringDecryptor.DecodeString(1261223271)
        Else
            GroundLevelPlusMinusButton.Text = Global.Resources.StringDecoder2.Decode(1261223156)
        End If

        'PEILBUIS
        TopOfPipeTextBox.Text = DrillingHelpers.ExtractIdentifier(curDrilling.GaugeTubeTopRelatedToSurfaceLevel)
        ' Only read back by code outside this document; SaveDrillingData does not write
        ' GaugeTubeTopRelatedToSurfaceLevel.
        TopOfPipeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(curDrilling.GaugeTubeTopRelatedToSurfaceLevel, 1)


        ' Latitude tests with <> while longitude below tests with =, so the two captions are
        ' picked by opposite comparisons.
        If DrillingHelpers.NormalizeFileName(curDrilling.Lattitude) <> Global.Resources.StringDecoder2.Decode(1261223156) Then
            LatitudeNsButton.Text = Global.Resources.StringDecoder2.Decode(1261223255)
        Else
            LatitudeNsButton.Text = [Shared].StringDecryptor.DecodeString(1261223266)
        End If
        LatitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(curDrilling.Lattitude)
        ' The coordinates pass 6 to ExtractSegment, whereas the level, gauge tube and EC values
        ' pass 1.
        LatitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(curDrilling.Lattitude, 6)

        If DrillingHelpers.NormalizeFileName(curDrilling.Longitude) = [Shared].StringDecryptor.DecodeString(1261223247) Then
            LongitudeEwButton.Text = Global.Resources.StringDecoder2.Decode(1261223264)
        Else
            LongitudeEwButton.Text = [Shared].StringDecryptor.DecodeString(1261223277)
        End If
        LongitudeTextBox.Text = DrillingHelpers.ExtractIdentifier(curDrilling.Longitude)
        LongitudeDecimalTextBox.Text = DrillingHelpers.ExtractSegment(curDrilling.Longitude, 6)

        ' The status built from the drilling, with arguments 1 and 0, only chooses the font style
        ' passed to SetFieldFontStyle.
        If DrillingHelpers.BuildMeasurementStatus(1, curDrilling, 0) <> Global.Resources.StringDecoder3.GetString(1261223276) Then
            SetFieldFontStyle(False)
        Else
            SetFieldFontStyle(True)
        End If

        WorkingWaterTextBox.Text = curDrilling.UsedWorkingWater

        ' These three unit checks are independent Ifs. If ECUnit matches none of them,
        ' EcTextBox keeps its previous width and MaxLength, and EcUnitButton keeps its previous
        ' caption. For example, with intPixelFactor 2 the box is 106 pixels wide for six
        ' characters, or 60 pixels for three.
        If curDrilling.ECUnit = Global.Resources.StringDecoder2.Decode(1261223267) Then
            EcTextBox.Width = 53 * SharedState.intPixelFactor
            EcTextBox.MaxLength = 6
            EcUnitButton.Text = Global.Resources.StringDecoder3.GetString(1261223279)
        End If

        If curDrilling.ECUnit = [Shared].StringDecryptor.DecodeString(1261223276) Then
            EcTextBox.Width = 30 * SharedState.intPixelFactor
            EcTextBox.MaxLength = 3
            EcUnitButton.Text = [Shared].StringDecoder3.DecodeString(490694807)
        End If

        If curDrilling.ECUnit = Global.Resources.StringDecoder2.Decode(1261223266) Then
            EcTextBox.Width = 30 * SharedState.intPixelFactor
            EcTextBox.MaxLength = 3
            EcUnitButton.Text = Global.Resources.StringDecoder3.GetString(1261223278)
        End If

        ' Read after the unit checks, so it records whatever caption EcUnitButton ends up with,
        ' including one left over from an earlier load.
        SharedState.strECLastUsedUnit = EcUnitButton.Text

        EcTextBox.Text = DrillingHelpers.ExtractIdentifier(curDrilling.EC)
        EcDecimalTextBox.Text = DrillingHelpers.ExtractSegment(curDrilling.EC, 1)

        PopulateItems()

        ' Enables or disables every input inside ContentPanel as one group, according to the lock
        ' field. This runs after all values are filled in.
        If curDrilling.HandheldEditLock = [Shared].StringDecryptor.DecodeString(1261222982) Then
            DrillingHelpers.DisableInputControls(ContentPanel)

        Else
            DrillingHelpers.EnableInputControls(ContentPanel)

        End If

        SharedState.blnComboBoxChanged = True

    End Sub


    ''' <summary>
    ''' Every field follows the same compare-then-assign pattern. As a result, MarkDataChanged runs
    ''' only when a value really differs, and it may run several times in one save.
    ''' </summary>
    Private Sub SaveDrillingData()

        ' Returns without writing anything, and without calling MarkDataChanged, when the lock
        ' field matches this decoded constant.
        If curDrilling.HandheldEditLock = [Shared].StringDecoder3.DecodeString(490695055) Then
            Return
        End If

        If (curDrilling.ReferenceSurface <> CategoryComboBox2.Text) Then
            curDrilling.ReferenceSurface = CategoryComboBox2.Text
            DrillingHelpers.MarkDataChanged()
        End If

        If (curDrilling.SurfaceType <> StatusComboBox.Text) Then
            curDrilling.SurfaceType = StatusComboBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' The value is composed twice, once to compare and once to assign. IIf is an ordinary
        ' function, so both branches and every decoder call are evaluated, and the Object it
        ' returns needs ToString. With a prefix P and a separator S, ground level 1 and decimals 20 give P1S20;
        ' without the prefix they give 1S20. The separator part switches on whether GroundLevelDecimalTextBox
        ' differs from a constant.
        If (curDrilling.SurfaceLevel <> IIf(Mid(GroundLevelPlusMinusButton.Text, 1, 1) = Global.Resources.CharTable.Decrypt(1261223052), _
                Global.Resources.StringDecoder3.GetString(1261223261) & GroundLevelTextBox.Text & IIf(GroundLevelDecimalTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), [Shared].StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() & GroundLevelDecimalTextBox.Text, _
                GroundLevelTextBox.Text & IIf(GroundLevelDecimalTextBox.Text <> [Shared].StringDecoder2.DecodeString(490695055), [Shared].StringDecryptor.DecodeString(1261223154), [Shared].StringDecoder3.DecodeString(490695052)).ToString() & GroundLevelDecimalTextBox.Text).ToString()) Then

            curDrilling.SurfaceLevel = IIf(Mid(GroundLevelPlusMinusButton.Text, 1, 1) = Global.Resources.StringDecoder.GetString(1261223295), _
                [Shared].StringDecryptor.DecodeString(1261223247) & GroundLevelTextBox.Text & IIf(GroundLevelDecimalTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982)).ToString() & GroundLevelDecimalTextBox.Text, _
                GroundLevelTextBox.Text & IIf(GroundLevelDecimalTextBox.Text <> [Shared].StringDecoder.Decode(490695054), [Shared].StringDecoder2.DecodeString(490695034), Global.Resources.StringDecoder2.Decode(1261222983)).ToString() & GroundLevelDecimalTextBox.Text).ToString()
            DrillingHelpers.MarkDataChanged()

        End If

        ' The GPS time, Grid, Norhting and Easting below are overwritten whenever this flag is
        ' set, even if the latitude itself did not change. Those writes do not call
        ' MarkDataChanged.
        If (_latitudeEdited) Then

            If (curDrilling.Lattitude <> IIf(Mid(LatitudeNsButton.Text, 1, 1) = Global.Resources.StringDecoder3.GetString(1261223273), _
                    [Shared].StringDecoder2.DecodeString(490694948) & LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976), Global.Resources.CharTable.Decrypt(1261223140), [Shared].StringDecryptor.DecodeString(1261222979)).ToString() & LatitudeDecimalTextBox.Text, _
                    LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052), [Shared].StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString() & LatitudeDecimalTextBox.Text).ToString()) Then

                curDrilling.Lattitude = IIf(Mid(LatitudeNsButton.Text, 1, 1) = [Shared].StringDecryptor.DecodeString(1261223266), _
                    [Shared].StringDecoder.Decode(490694987) & LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), [Shared].StringDecoder2.DecodeString(490695055)).ToString() & LatitudeDecimalTextBox.Text, _
                    LatitudeTextBox.Text & IIf(LatitudeDecimalTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983), [Shared].StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976)).ToString() & LatitudeDecimalTextBox.Text).ToString()
                DrillingHelpers.MarkDataChanged()

            End If

            curDrilling.GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_gpsMeasuringTime)
            curDrilling.Grid = Global.Resources.StringDecoder2.Decode(1261222983)
            curDrilling.Norhting = [Shared].StringDecoder3.DecodeString(490695052)
            curDrilling.Easting = [Shared].StringDecoder.Decode(490695054)

        End If

        ' Mirrors the latitude block for longitude, but uses LongitudeEwButton, LongitudeTextBox and
        ' LongitudeDecimalTextBox. It also rewrites the same GPS metadata fields.
        If (_longitudeEdited) Then

            If (curDrilling.Longitude <> IIf(Mid(LongitudeEwButton.Text, 1, 1) = Global.Resources.StringDecoder.GetString(1261223294), _
                    [Shared].StringDecryptor.DecodeString(1261223247) & LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982)).ToString() & LongitudeDecimalTextBox.Text, _
                    LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> [Shared].StringDecoder.Decode(490695054), [Shared].StringDecoder2.DecodeString(490695034), Global.Resources.StringDecoder2.Decode(1261222983)).ToString() & LongitudeDecimalTextBox.Text).ToString()) Then

                curDrilling.Longitude = IIf(Mid(LongitudeEwButton.Text, 1, 1) = Global.Resources.StringDecoder3.GetString(1261223272), _
                    [Shared].StringDecoder2.DecodeString(490694948) & LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976), Global.Resources.CharTable.Decrypt(1261223140), [Shared].StringDecryptor.DecodeString(1261222979)).ToString() & LongitudeDecimalTextBox.Text, _
                    LongitudeTextBox.Text & IIf(LongitudeDecimalTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052), [Shared].StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980)).ToString() & LongitudeDecimalTextBox.Text).ToString()
                DrillingHelpers.MarkDataChanged()

            End If

            curDrilling.GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(_gpsMeasuringTime)
            curDrilling.Grid = [Shared].StringDecoder3.DecodeString(490695052)
            curDrilling.Norhting = [Shared].StringDecoder.Decode(490695054)
            curDrilling.Easting = [Shared].StringDecoder2.DecodeString(490695055)

        End If

        If (curDrilling.UsedWorkingWater <> WorkingWaterTextBox.Text) Then
            curDrilling.UsedWorkingWater = WorkingWaterTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' The unit is stored only if the caption differs and at least one of the two EC boxes
        ' differs from its constant. And and Or do not short-circuit, so all the comparisons run.
        If (curDrilling.ECUnit <> EcUnitButton.Text And (EcTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983) Or EcDecimalTextBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979))) Then
            curDrilling.ECUnit = EcUnitButton.Text
            DrillingHelpers.MarkDataChanged()
        End If

        ' For this unit caption, EcDecimalTextBox is overwritten before EC is composed. Its old
        ' content is therefore lost both from the saved EC and from the screen.
        If (EcUnitButton.Text = [Shared].StringDecoder.Decode(490694833)) Then
            EcDecimalTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        End If

        ' JoinParts puts the two EC boxes between two decoded constants. The result is built once
        ' for the comparison and again for the assignment.
        If (curDrilling.EC <> DrillingHelpers.JoinParts([Shared].StringDecryptor.DecodeString(1261222979), EcTextBox.Text, EcDecimalTextBox.Text, Global.Resources.CharTable.Decrypt(1261222980))) Then

            curDrilling.EC = DrillingHelpers.JoinParts(Global.Resources.StringDecoder2.Decode(1261222983), EcTextBox.Text, EcDecimalTextBox.Text, [Shared].StringDecoder2.DecodeString(490695055))
            DrillingHelpers.MarkDataChanged()

        End If

    End Sub

    ''' <summary>
    ''' Checks nine fields independently, so their order does not matter. A field becomes Nothing
    ''' only when it equals its decoded constant; otherwise it is left untouched. This method never
    ''' calls MarkDataChanged.
    ''' </summary>
    Private Sub ClearDepthFields()

        ' SurfaceLevel, the value that SaveDrillingData composes, is cleared in the same way as
        ' the depth fields below.
        If curDrilling.SurfaceLevel = [Shared].StringDecoder.Decode(490695054) Then
            curDrilling.SurfaceLevel = Nothing
        End If

        If curDrilling.DepthFilterTop = Global.Resources.StringDecoder2.Decode(1261222983) Then
            curDrilling.DepthFilterTop = Nothing
        End If

        If curDrilling.DepthFilterBottom = Global.Resources.StringDecoder.GetString(1261222976) Then
            curDrilling.DepthFilterBottom = Nothing
        End If

        If curDrilling.DepthBentonietTop = [Shared].StringDecryptor.DecodeString(1261222979) Then
            curDrilling.DepthBentonietTop = Nothing
        End If

        If curDrilling.DepthBentonietBottom = [Shared].StringDecoder.Decode(490695054) Then
            curDrilling.DepthBentonietBottom = Nothing
        End If

        If curDrilling.DepthCasingTop = Global.Resources.StringDecoder2.Decode(1261222983) Then
            curDrilling.DepthCasingTop = Nothing
        End If

        If curDrilling.DepthCasingBottom = Global.Resources.StringDecoder.GetString(1261222976) Then
            curDrilling.DepthCasingBottom = Nothing
        End If

        If curDrilling.DepthFilterSingleTop = [Shared].StringDecryptor.DecodeString(1261222979) Then
            curDrilling.DepthFilterSingleTop = Nothing
        End If

        If curDrilling.DepthFilterSingleBottom = [Shared].StringDecoder.Decode(490695054) Then
            curDrilling.DepthFilterSingleBottom = Nothing
        End If

    End Sub

End Class
End Namespace

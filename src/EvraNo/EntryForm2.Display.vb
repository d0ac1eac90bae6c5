Imports [Shared]

Namespace EvraNo
Partial Public Class EntryForm2
    Inherits System.Windows.Forms.Form

    Private Sub PopulateSampleFields(ByVal sampleIndex As Integer)

        ' Builds the header by joining decoded text pieces with the drilling's ID and name, the
        ' gauge tube ID, and the tube's top and bottom filter depths.
        Me.TitleLabel.Text = Global.Resources.StringDecoder.GetString(1261223179) & curDrilling.ID.ToString() _
                  & Global.Resources.StringDecoder.GetString(1261223178) & curDrilling.DrillingName _
                  & Global.Resources.StringDecoder.GetString(1261223189) & curGaugetube.ID _
                  & [Shared].StringDecoder2.DecodeString(490694823) & curGaugetube.DepthFilterTop _
                  & [Shared].StringDecoder2.DecodeString(490694948) & curGaugetube.DepthFilterBottom _
                  & Global.Resources.StringDecoder3.GetString(1261223177)
        Me.inflowComboBox.Text = _groundWaterSample.Pouring
        Me.TypeComboBox.Text = _groundWaterSample.Colour
        Me.clarityTextBox.Text = _groundWaterSample.Clarity
        Me.CategoryComboBox.Text = _groundWaterSample.Deviation
        Me.odorTextBox.Text = _groundWaterSample.Smell

        ' A pumped volume longer than five characters is shown without its last two characters and
        ' with the first unit choice; for example "123456" has length 6 and becomes Mid(...,1,4) =
        ' "1234". Len of Nothing is 0, so a missing volume takes the Else branch and is shown
        ' unchanged with the other unit.
        If Len(_groundWaterSample.PumpedVolume) > 5 Then
            Me.DescriptionTextBox.Text = Mid(_groundWaterSample.PumpedVolume, 1, Len(_groundWaterSample.PumpedVolume) - 2)
            Me.pumpedVolumeUnitButton.Text = Global.Resources.StringDecoder.GetString(1261223188)
        Else
            Me.DescriptionTextBox.Text = _groundWaterSample.PumpedVolume
            Me.pumpedVolumeUnitButton.Text = [Shared].StringDecoder2.DecodeString(490694822)
        End If

        Me.pumpingTimeTextBox.Text = _groundWaterSample.PumpingDuration
        Me.ValueTextBox.Text = _groundWaterSample.FlotingLayer
        Me.CodeTextBox.Text = _groundWaterSample.SinkLayer
        ' The stored water depth holds more than one value: ExtractIdentifier supplies the text
        ' box and segment 1 supplies the combo box.
        Me.DateTextBox.Text = DrillingHelpers.ExtractIdentifier(_groundWaterSample.DepthGroundWaterLevel)
        Me.SuffixTextBox.Text = DrillingHelpers.ExtractSegment(_groundWaterSample.DepthGroundWaterLevel, 1)
        ' groundWaterUnitLabel changes only when the normalized depth matches; otherwise it keeps whatever
        ' text it already had.
        If DrillingHelpers.NormalizeFileName(_groundWaterSample.DepthGroundWaterLevel) = Global.Resources.StringDecoder2.Decode(1261223156) Then
            Me.groundWaterUnitLabel.Text = [Shared].StringDecryptor.DecodeString(1261223170)
        End If

        Me.phTextBox.Text = DrillingHelpers.ExtractIdentifier(_groundWaterSample.pH)
        Me.phDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_groundWaterSample.pH, 1)

        ' Each of the three EC unit checks sets the reading box's width, its length limit and the
        ' unit label. The width is scaled by intPixelFactor, so with a factor of 2 this case gives
        ' 53 * 2 = 106 pixels. If no unit matches, the box and the label keep their previous
        ' settings.
        If _groundWaterSample.ECUnit = [Shared].StringDecoder2.DecodeString(490694801) Then
            Me.SearchTextBox.Width = 53 * SharedState.intPixelFactor
            Me.SearchTextBox.MaxLength = 6
            Me.ecUnitButton.Text = Global.Resources.StringDecoder2.Decode(1261223267)
        End If
        If _groundWaterSample.ECUnit = Global.Resources.CharTable.Decrypt(1261223277) Then
            Me.SearchTextBox.Width = 30 * SharedState.intPixelFactor
            Me.SearchTextBox.MaxLength = 3
            Me.ecUnitButton.Text = [Shared].StringDecryptor.DecodeString(1261223276)
        End If
        If _groundWaterSample.ECUnit = [Shared].StringDecoder2.DecodeString(490694817) Then
            Me.SearchTextBox.Width = 30 * SharedState.intPixelFactor
            Me.SearchTextBox.MaxLength = 3
            Me.ecUnitButton.Text = Global.Resources.StringDecoder2.Decode(1261223266)
        End If

        ' The unit text shown on ecUnitButton is stored in shared state as the last-used EC unit,
        ' including when no branch above changed it.
        SharedState.strECLastUsedUnit = Me.ecUnitButton.Text
        Me.SearchTextBox.Text = DrillingHelpers.ExtractIdentifier(_groundWaterSample.EC)
        Me.ReadingTextBox.Text = DrillingHelpers.ExtractSegment(_groundWaterSample.EC, 1)

        Me.ReadingTextBox.Text = DrillingHelpers.ExtractSegment(_groundWaterSample.EC, 1)

        ' The temperature unit label has two outcomes: one text when the normalized temperature
        ' matches, and the other for every other value, including empty.
        If DrillingHelpers.NormalizeFileName(_groundWaterSample.Temperature) = [Shared].StringDecoder.Decode(490694987) Then
            Me.temperaturePlusMinButton.Text = Global.Resources.StringDecoder.GetString(1261223191)
        Else
            Me.temperaturePlusMinButton.Text = [Shared].StringDecoder.Decode(490694873)
        End If

        Me.temperatureTextBox.Text = DrillingHelpers.ExtractIdentifier(_groundWaterSample.Temperature)
        Me.temperatureDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_groundWaterSample.Temperature, 1)
        Me.oxygenTextBox.Text = DrillingHelpers.ExtractIdentifier(_groundWaterSample.O2)
        Me.oxygenDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_groundWaterSample.O2, 1)
        ' The redox unit label uses the same two-way choice, based on the normalized redox value.
        If DrillingHelpers.NormalizeFileName(_groundWaterSample.Redox) = Global.Resources.CharTable.Decrypt(1261223052) Then
            Me.redoxPlusMinButton.Text = [Shared].StringDecoder2.DecodeString(490694816)
        Else
            Me.redoxPlusMinButton.Text = Global.Resources.CharTable.Decrypt(1261223286)
        End If

        Me.redoxTextBox.Text = DrillingHelpers.ExtractIdentifier(_groundWaterSample.Redox)
        Me.redoxDecimalTextBox.Text = DrillingHelpers.ExtractSegment(_groundWaterSample.Redox, 1)
        ' The creation time is assembled from the day, month, year, hour and minute of
        ' IdCreationDate, and ParseDateSafe is called again for each part. Only the minute is
        ' padded: minute 5 has length 1 and gets the decoded prefix in front of "5", while minute
        ' 42 is shown as it is. The hour is never padded.
        Me.FooterLabel.Text = [Shared].StringDecoder2.DecodeString(490694819) & DrillingHelpers.ParseDateSafe(_groundWaterSample.IdCreationDate).Day _
                  & Global.Resources.StringDecoder.GetString(1261223295) & DrillingHelpers.ParseDateSafe(_groundWaterSample.IdCreationDate).Month _
                  & [Shared].StringDecoder3.DecodeString(490694915) & DrillingHelpers.ParseDateSafe(_groundWaterSample.IdCreationDate).Year _
                  & [Shared].StringDecryptor.DecodeString(1261222949) & DrillingHelpers.ParseDateSafe(_groundWaterSample.IdCreationDate).Hour _
                  & Global.Resources.CharTable.Decrypt(1261223281) _
                  & If(Len(CStr(DrillingHelpers.ParseDateSafe(_groundWaterSample.IdCreationDate).Minute)) <> 1, _
                       CStr(DrillingHelpers.ParseDateSafe(_groundWaterSample.IdCreationDate).Minute), _
                       Global.Resources.StringDecoder.GetString(1261223003) & CStr(DrillingHelpers.ParseDateSafe(_groundWaterSample.IdCreationDate).Minute)) _
                  & [Shared].StringDecoder.Decode(490694872)

    End Sub
End Class
End Namespace

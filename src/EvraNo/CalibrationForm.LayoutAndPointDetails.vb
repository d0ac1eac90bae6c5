Imports [Shared]

Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits Form

    ''' <summary>
    ''' Lays out the coordinate entry controls for one notation mode, picked by comparing sFlag with
    ''' four decoded mode strings. The four blocks are separate If statements, not ElseIf, so every
    ''' comparison runs. If sFlag matches none of them, nothing changes and the previous layout
    ''' stays. Controls that a block doesn't touch keep whatever an earlier call gave them. Every
    ''' width and left position is a base value times SharedState.intPixelFactor, so a base width of
    ''' 30 becomes 60 pixels when the factor is 2.
    ''' </summary>
    Private Sub ApplyLayoutMode(ByVal sFlag As String)

        ' First mode has two boxes per row: GetNotesTextBox and GetSearchTextBox on one row,
        ' GetCodeTextBox and GetAmountTextBox on the other, since they share left positions 102
        ' and 137. The third and fourth columns are hidden.
        If sFlag = Global.Resources.StringDecoder.GetString(1261223610) Then
            GetNotesTextBox.Visible = True
            GetSearchTextBox.Visible = True
            GetRateTextBox.Visible = False
            GetRateTextBox.Visible = False
            get_LatitudeBox.Visible = False
            GetUnitLabel.Visible = True
            GetDateLabel.Visible = True
            GetTaxLabel.Visible = False
            GetPriceLabel.Visible = False
            GetCodeTextBox.Visible = True
            GetAmountTextBox.Visible = True
            GetQuantityTextBox.Visible = False
            get_LongitudeBox.Visible = False
            GetCaptionLabel.Visible = True
            GetTotalLabel.Visible = True
            GetReferenceLabel.Visible = False
            GetDiscountLabel.Visible = False
            GetLatitudeNsButton.Visible = True
            GetLongitudeEwButton.Visible = True
            ' Each label is placed right after a box. GetNotesTextBox starts at 102 and is 30
            ' wide, so it ends at 132, where GetUnitLabel starts. GetSearchTextBox starts at 137
            ' and is 50 wide, so it ends at 187, and GetDateLabel sits at 186.
            GetNotesTextBox.Width = 30 * SharedState.intPixelFactor                       ' Set Text Width
            GetSearchTextBox.Width = 50 * SharedState.intPixelFactor
            GetCodeTextBox.Width = 30 * SharedState.intPixelFactor
            GetAmountTextBox.Width = 50 * SharedState.intPixelFactor

            ' MaxLength caps typed input per box. In this mode the first column takes 2 or 3
            ' characters and the second takes 6.
            GetNotesTextBox.MaxLength = 2                                     ' Set Text Length
            GetSearchTextBox.MaxLength = 6
            GetCodeTextBox.MaxLength = 3
            GetAmountTextBox.MaxLength = 6

            GetNotesTextBox.Left = 102 * SharedState.intPixelFactor                       ' Left Pos. of Controls
            GetSearchTextBox.Left = 137 * SharedState.intPixelFactor
            GetCodeTextBox.Left = 102 * SharedState.intPixelFactor
            GetAmountTextBox.Left = 137 * SharedState.intPixelFactor

            GetUnitLabel.Left = 132 * SharedState.intPixelFactor                       ' Name def. Labels
            GetDateLabel.Left = 186 * SharedState.intPixelFactor
            GetCaptionLabel.Left = 132 * SharedState.intPixelFactor
            GetTotalLabel.Left = 186 * SharedState.intPixelFactor

            ' The hidden third and fourth boxes still get preset text here. Anything that reads
            ' them later sees these values, not entries left over from another mode.
            get_LatitudeLabel.Text = [Shared].StringDecoder.Decode(490695320)
            get_LongitudeLabel.Text = [Shared].StringDecoder2.DecodeString(490695506)
            GetRateTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
            get_LatitudeBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)
            GetQuantityTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
            get_LongitudeBox.Text = Global.Resources.CharTable.Decrypt(1261222980)
        End If

        ' Second mode has three boxes per row, at 102, 139 and 168, and hides only the fourth
        ' column (get_LatitudeBox and get_LongitudeBox).
        If sFlag = [Shared].StringDecryptor.DecodeString(1261223571) Then
            GetNotesTextBox.Visible = True
            GetSearchTextBox.Visible = True
            GetRateTextBox.Visible = True
            get_LatitudeBox.Visible = False
            GetUnitLabel.Visible = True
            GetDateLabel.Visible = True
            GetTaxLabel.Visible = True
            GetPriceLabel.Visible = False
            GetCodeTextBox.Visible = True
            GetAmountTextBox.Visible = True
            GetQuantityTextBox.Visible = True
            get_LongitudeBox.Visible = False
            GetCaptionLabel.Visible = True
            GetTotalLabel.Visible = True
            GetReferenceLabel.Visible = True
            GetDiscountLabel.Visible = False
            GetLatitudeNsButton.Visible = True
            GetLongitudeEwButton.Visible = True
            GetNotesTextBox.Width = 30 * SharedState.intPixelFactor                       ' Set Text Width
            GetSearchTextBox.Width = 25 * SharedState.intPixelFactor
            ' Widths here are 30, 25 and 30.
            GetRateTextBox.Width = 30 * SharedState.intPixelFactor
            GetCodeTextBox.Width = 30 * SharedState.intPixelFactor
            GetAmountTextBox.Width = 25 * SharedState.intPixelFactor
            GetQuantityTextBox.Width = 30 * SharedState.intPixelFactor

            GetNotesTextBox.MaxLength = 2                                     ' Set Text Length
            GetSearchTextBox.MaxLength = 2
            GetRateTextBox.MaxLength = 3
            GetCodeTextBox.MaxLength = 3
            GetAmountTextBox.MaxLength = 2
            GetQuantityTextBox.MaxLength = 3

            GetNotesTextBox.Left = 102 * SharedState.intPixelFactor                       ' Left Pos. of Controls
            GetSearchTextBox.Left = 139 * SharedState.intPixelFactor
            GetRateTextBox.Left = 168 * SharedState.intPixelFactor
            GetCodeTextBox.Left = 102 * SharedState.intPixelFactor
            GetAmountTextBox.Left = 139 * SharedState.intPixelFactor
            GetQuantityTextBox.Left = 168 * SharedState.intPixelFactor

            ' Labels follow their boxes: 102+30=132, 139+25=164, 168+30=198. Label names don't
            ' keep a fixed column across modes. GetDateLabel is at 186 in the first mode but at
            ' 132 here.
            GetDateLabel.Left = 132 * SharedState.intPixelFactor                       ' Name def. Labels
            GetUnitLabel.Left = 164 * SharedState.intPixelFactor
            GetTaxLabel.Left = 198 * SharedState.intPixelFactor
            GetTotalLabel.Left = 132 * SharedState.intPixelFactor
            GetCaptionLabel.Left = 164 * SharedState.intPixelFactor
            GetReferenceLabel.Left = 198 * SharedState.intPixelFactor

            get_LatitudeLabel.Text = [Shared].StringDecoder3.DecodeString(490695301)
            get_LongitudeLabel.Text = [Shared].StringDecoder.Decode(490695323)
            ' Only the hidden fourth-column boxes get preset text in this mode. The visible Rate
            ' and Quantity boxes keep their contents.
            get_LatitudeBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
            get_LongitudeBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
        End If

        ' Third mode shows all four columns and both buttons. It sets no preset box text, so
        ' whatever the boxes already hold stays.
        If sFlag = [Shared].StringDecoder3.DecodeString(490695300) Then
            GetNotesTextBox.Visible = True
            GetSearchTextBox.Visible = True
            GetRateTextBox.Visible = True
            get_LatitudeBox.Visible = True
            GetUnitLabel.Visible = True
            GetDateLabel.Visible = True
            GetTaxLabel.Visible = True
            GetPriceLabel.Visible = True
            GetCodeTextBox.Visible = True
            GetAmountTextBox.Visible = True
            GetQuantityTextBox.Visible = True
            get_LongitudeBox.Visible = True
            GetCaptionLabel.Visible = True
            GetTotalLabel.Visible = True
            GetReferenceLabel.Visible = True
            GetDiscountLabel.Visible = True
            GetLatitudeNsButton.Visible = True
            GetLongitudeEwButton.Visible = True
            GetNotesTextBox.Width = 30 * SharedState.intPixelFactor                       ' Set Text Width
            GetSearchTextBox.Width = 25 * SharedState.intPixelFactor
            GetRateTextBox.Width = 25 * SharedState.intPixelFactor
            ' All columns except the first are 25 wide, and every box except GetCodeTextBox is
            ' limited to 2 characters.
            get_LatitudeBox.Width = 25 * SharedState.intPixelFactor
            GetCodeTextBox.Width = 30 * SharedState.intPixelFactor
            GetAmountTextBox.Width = 25 * SharedState.intPixelFactor
            GetQuantityTextBox.Width = 25 * SharedState.intPixelFactor
            get_LongitudeBox.Width = 25 * SharedState.intPixelFactor

            GetNotesTextBox.MaxLength = 2                                     ' Set Text Length
            GetSearchTextBox.MaxLength = 2
            GetRateTextBox.MaxLength = 2
            get_LatitudeBox.MaxLength = 2
            GetCodeTextBox.MaxLength = 3
            GetAmountTextBox.MaxLength = 2
            GetQuantityTextBox.MaxLength = 2
            get_LongitudeBox.MaxLength = 2

            GetNotesTextBox.Left = 102 * SharedState.intPixelFactor                       ' Left Pos. of Controls
            GetSearchTextBox.Left = 139 * SharedState.intPixelFactor

            GetRateTextBox.Left = 168 * SharedState.intPixelFactor
            ' The fourth column starts at 197. That is 168 plus the 25-wide third box plus a
            ' 4-pixel gap, the same spacing as between the second and third columns.
            get_LatitudeBox.Left = 197 * SharedState.intPixelFactor
            GetCodeTextBox.Left = 102 * SharedState.intPixelFactor
            GetAmountTextBox.Left = 139 * SharedState.intPixelFactor
            GetQuantityTextBox.Left = 168 * SharedState.intPixelFactor
            get_LongitudeBox.Left = 197 * SharedState.intPixelFactor

            ' Labels again follow their boxes: 139+25=164 against 163, 168+25=193 against 192, and
            ' 197+25=222 against 221.
            GetDateLabel.Left = 131 * SharedState.intPixelFactor                       ' Name def. Labels
            GetTaxLabel.Left = 163 * SharedState.intPixelFactor
            GetUnitLabel.Left = 192 * SharedState.intPixelFactor

            GetPriceLabel.Left = 221 * SharedState.intPixelFactor
            GetTotalLabel.Left = 131 * SharedState.intPixelFactor
            GetReferenceLabel.Left = 163 * SharedState.intPixelFactor
            GetCaptionLabel.Left = 192 * SharedState.intPixelFactor
            GetDiscountLabel.Left = 221 * SharedState.intPixelFactor

            get_LatitudeLabel.Text = [Shared].StringDecryptor.DecodeString(1261223570)
            get_LongitudeLabel.Text = Global.Resources.StringDecoder3.GetString(1261223569)
        End If

        ' Fourth mode has one wide and one narrow box per row. Unlike every other mode, it hides
        ' GetLatitudeNsButton and GetLongitudeEwButton.
        If sFlag = [Shared].StringDecoder.Decode(490695642) Then
            GetNotesTextBox.Visible = True
            GetSearchTextBox.Visible = True
            GetRateTextBox.Visible = False
            GetRateTextBox.Visible = False
            get_LatitudeBox.Visible = False
            GetUnitLabel.Visible = True
            GetDateLabel.Visible = False
            GetTaxLabel.Visible = False
            GetPriceLabel.Visible = False
            GetCodeTextBox.Visible = True
            GetAmountTextBox.Visible = True
            GetQuantityTextBox.Visible = False
            get_LongitudeBox.Visible = False
            GetCaptionLabel.Visible = True
            GetTotalLabel.Visible = False
            GetReferenceLabel.Visible = False
            GetDiscountLabel.Visible = False
            GetLatitudeNsButton.Visible = False
            GetLongitudeEwButton.Visible = False
            ' The first column grows to 70 wide and 8 characters and moves to 85. It ends at
            ' 85+70=155, where GetUnitLabel and GetCaptionLabel sit, and the 2-character box
            ' starts at 160.
            GetNotesTextBox.Width = 70 * SharedState.intPixelFactor                       ' Set Text Width
            GetSearchTextBox.Width = 25 * SharedState.intPixelFactor
            GetCodeTextBox.Width = 70 * SharedState.intPixelFactor
            GetAmountTextBox.Width = 25 * SharedState.intPixelFactor

            GetNotesTextBox.MaxLength = 8                                     ' Set Text Length
            GetSearchTextBox.MaxLength = 2
            GetCodeTextBox.MaxLength = 8
            GetAmountTextBox.MaxLength = 2
            GetNotesTextBox.Left = 85 * SharedState.intPixelFactor                       ' Left Pos. of Controls
            GetSearchTextBox.Left = 160 * SharedState.intPixelFactor
            GetCodeTextBox.Left = 85 * SharedState.intPixelFactor
            GetAmountTextBox.Left = 160 * SharedState.intPixelFactor
            GetUnitLabel.Left = 155 * SharedState.intPixelFactor                       ' Name def. Labels
            GetCaptionLabel.Left = 155 * SharedState.intPixelFactor

            ' As in the first mode, all four hidden third- and fourth-column boxes get preset
            ' text.
            get_LatitudeLabel.Text = Global.Resources.StringDecoder2.Decode(1261223798)
            get_LongitudeLabel.Text = [Shared].StringDecoder3.DecodeString(490695303)
            GetRateTextBox.Text = [Shared].StringDecoder.Decode(490695054)
            get_LatitudeBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
            GetQuantityTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)
            get_LongitudeBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)

            ' This check is reached only inside the fourth-mode block. It also tests the first
            ' seven characters of GetConfirmButton.Text; Mid returns fewer characters if the text
            ' is shorter. When both conditions hold, the remaining entry boxes and their labels
            ' are hidden too, leaving no coordinate entry visible.
            If sFlag = [Shared].StringDecoder3.DecodeString(490695307) And _
               Mid(GetConfirmButton.Text, 1, 7) = [Shared].StringDecoder3.DecodeString(490695302) Then
                GetNotesTextBox.Visible = False
                GetSearchTextBox.Visible = False
                GetCodeTextBox.Visible = False
                GetAmountTextBox.Visible = False
                GetUnitLabel.Visible = False
                GetCaptionLabel.Visible = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Fills the form from _calibrationPoint, which must already be set. Each stored coordinate
    ''' string is split into two boxes through DrillingHelpers. Only the first two boxes of each row
    ''' are filled here; the third and fourth columns are not loaded.
    ''' </summary>
    Private Sub LoadPointDetails(ByVal iRecordPosition As Integer)

        ' The point name goes to GetPointNameTextBox, which SavePointDetails reads back as the name.
        GetPointNameTextBox.Text = _calibrationPoint.CalibrationPointName


        ' The raw coordinate strings are kept in fields so SavePointDetails can compare them with
        ' the point and write back only changes.
        _latitudeText = _calibrationPoint.RealLattitude
        _longitudeText = _calibrationPoint.RealLongitude

        ' The latitude N/S button's caption is one of two decoded strings. Which one depends on whether
        ' the normalized latitude equals a given decoded value.
        If DrillingHelpers.NormalizeFileName(_latitudeText) = [Shared].StringDecoder.Decode(490694987) Then
            GetLatitudeNsButton.Text = Global.Resources.StringDecoder.GetString(1261223078)
        Else
            GetLatitudeNsButton.Text = [Shared].StringDecoder.Decode(490694698)
        End If

        ' ExtractIdentifier fills the first column, and ExtractSegment with argument 6 fills the
        ' second column of the latitude row.
        GetNotesTextBox.Text = DrillingHelpers.ExtractIdentifier(_latitudeText)
        GetSearchTextBox.Text = DrillingHelpers.ExtractSegment(_latitudeText, 6)

        ' Same choice for the longitude, shown on the longitude E/W button's caption.
        If DrillingHelpers.NormalizeFileName(_longitudeText) = Global.Resources.CharTable.Decrypt(1261223052) Then
            GetLongitudeEwButton.Text = [Shared].StringDecoder2.DecodeString(490695663)
        Else
            GetLongitudeEwButton.Text = Global.Resources.CharTable.Decrypt(1261223621)
        End If

        ' Same split for the longitude row: GetCodeTextBox gets the identifier and
        ' GetAmountTextBox the segment.
        GetCodeTextBox.Text = DrillingHelpers.ExtractIdentifier(_longitudeText)
        GetAmountTextBox.Text = DrillingHelpers.ExtractSegment(_longitudeText, 6)
        GetDescriptionTextBox.Text = _calibrationPoint.Description

    End Sub


    ''' <summary>
    ''' Writes edits back to _calibrationPoint only when HandheldEditLock differs from a decoded
    ''' value; otherwise nothing is saved or marked. Each field is compared first and assigned only
    ''' if it differs. Every difference calls MarkDataChanged, so one save can call it up to four
    ''' times, and a save with no edits leaves the project unmarked.
    ''' </summary>
    Private Sub SavePointDetails()

        If _calibrationPoint.HandheldEditLock <> [Shared].StringDecoder.Decode(490695049) Then
            ' The name is read straight from GetPointNameTextBox, mirroring LoadPointDetails.
            If _calibrationPoint.CalibrationPointName <> GetPointNameTextBox.Text Then
                _calibrationPoint.CalibrationPointName = GetPointNameTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
            ' RefreshCoordinateText runs after the name check and before the two coordinate
            ' comparisons. Those comparisons use _latitudeText and _longitudeText as it leaves
            ' them.
            RefreshCoordinateText()
            If _calibrationPoint.RealLattitude <> _latitudeText Then
                _calibrationPoint.RealLattitude = _latitudeText
                DrillingHelpers.MarkDataChanged()
            End If
            If _calibrationPoint.RealLongitude <> _longitudeText Then
                _calibrationPoint.RealLongitude = _longitudeText
                DrillingHelpers.MarkDataChanged()
            End If
            ' The description comes from GetDescriptionTextBox, the box LoadPointDetails filled with it.
            If _calibrationPoint.Description <> GetDescriptionTextBox.Text Then
                _calibrationPoint.Description = GetDescriptionTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
        End If

    End Sub

End Class
End Namespace

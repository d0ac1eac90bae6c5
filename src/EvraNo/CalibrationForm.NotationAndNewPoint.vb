Imports GpsToolsNET
Imports System.Text
Imports [Shared]

Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads _latitudeText and _longitudeText and spreads them over the notes, search, rate, code,
    ''' amount, quantity and latitude/longitude boxes in the layout of the next mode.
    ''' </summary>
    Private Sub GpsUnits_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click

        'Event to handle changing which type of GPS Location values to display
        Dim dblCoordinate1 As Double
        Dim dblCoordinate2 As Double
        Dim dblSeconds1 As Double
        Dim dblSeconds2 As Double

        ' Easting and northing rebuilt as whole part, Rds separator and the first two fractional
        ' digits.
        Dim stringCoordinate1 As String
        Dim stringCoordinate2 As String

        ' Kept false for the whole rewrite and set back to true at the end, whichever branch ran.
        SharedState.blnTextBoxChanged = False

        ' When the locations are not valid, the mode does not advance; only the flag and menu are
        ' reset.
        If Me.GpsLocationsAreValid() Then

            ' Four display modes form a cycle; each branch rewrites the boxes for the next mode
            ' and stores it in _activeGridMode, so repeated selections step through all four and
            ' return to this first one. If _activeGridMode matches none of the four, nothing is
            ' rewritten.
            If _activeGridMode = Global.Resources.StringDecoder2.Decode(1261223796) Then

                ' Called before _activeGridMode changes, so it still runs under the mode being
                ' left.
                Me.RefreshCoordinateText()
                _activeGridMode = [Shared].StringDecoder3.DecodeString(490695304)
                Me.GetConfirmButton().Text = [Shared].StringDecoder3.DecodeString(490695304)
                Me.ApplyLayoutMode(_activeGridMode)

                ' Both texts must differ from the compared value for the boxes to be refilled;
                ' otherwise only the layout and button text change and the boxes keep their old
                ' content.
                If _latitudeText <> Global.Resources.CharTable.Decrypt(1261222980) And _longitudeText <> Global.Resources.StringDecoder.GetString(1261222976) Then
                    ' The normalized latitude text selects one of two labels for the latitude
                    ' N/S button.
                    If DrillingHelpers.NormalizeFileName(_latitudeText) = Global.Resources.StringDecoder2.Decode(1261223156) Then
                        Me.GetLatitudeNsButton().Text = [Shared].StringDecryptor.DecodeString(1261223266)
                    Else
                        Me.GetLatitudeNsButton().Text = Global.Resources.StringDecoder2.Decode(1261223255)
                    End If
                    Me.GetNotesTextBox().Text = DrillingHelpers.ExtractIdentifier(_latitudeText)
                    ' The digits after the separator are joined back into a number and multiplied
                    ' by 60 to give minutes; a joined value of 0.5 gives 30, and 0.25 gives 15.
                    dblCoordinate1 = CDbl(DrillingHelpers.JoinParts([Shared].StringDecoder.Decode(490695054), Global.Resources.CharTable.Decrypt(1261222986), DrillingHelpers.ExtractSegment(_latitudeText, -1), Global.Resources.StringDecoder2.Decode(1261223283))) * 60
                    ' Whole minutes go to the search box and the part ExtractSegment returns for 3
                    ' goes to the rate box.
                    Me.GetSearchTextBox().Text = DrillingHelpers.ExtractIdentifier(CStr(dblCoordinate1))
                    Me.GetRateTextBox().Text = DrillingHelpers.ExtractSegment(CStr(dblCoordinate1), 3)

                    ' Longitude follows the same steps as latitude, using the E/W button and
                    ' the code, amount and quantity boxes.
                    If DrillingHelpers.NormalizeFileName(_longitudeText) = [Shared].StringDecryptor.DecodeString(1261223247) Then
                        Me.GetLongitudeEwButton().Text = Global.Resources.StringDecoder2.Decode(1261223264)
                    Else
                        Me.GetLongitudeEwButton().Text = [Shared].StringDecryptor.DecodeString(1261223277)
                    End If
                    Me.GetCodeTextBox().Text = DrillingHelpers.ExtractIdentifier(_longitudeText)
                    dblCoordinate2 = CDbl(DrillingHelpers.JoinParts(Global.Resources.StringDecoder.GetString(1261222976), [Shared].StringDecoder2.DecodeString(490695064), DrillingHelpers.ExtractSegment(_longitudeText, -1), [Shared].StringDecryptor.DecodeString(1261223532))) * 60
                    Me.GetAmountTextBox().Text = DrillingHelpers.ExtractIdentifier(CStr(dblCoordinate2))
                    Me.GetQuantityTextBox().Text = DrillingHelpers.ExtractSegment(CStr(dblCoordinate2), 3)
                End If

            ElseIf _activeGridMode = [Shared].StringDecoder.Decode(490695327) Then

                ' This branch produces a three-part layout: whole degrees, whole minutes, then
                ' seconds.
                Me.RefreshCoordinateText()
                _activeGridMode = [Shared].StringDecoder2.DecodeString(490695505)
                Me.GetConfirmButton().Text = [Shared].StringDecoder2.DecodeString(490695504)
                Me.ApplyLayoutMode(_activeGridMode)

                If _latitudeText <> [Shared].StringDecoder3.DecodeString(490695052) And _longitudeText <> Global.Resources.StringDecoder2.Decode(1261222983) Then
                    If DrillingHelpers.NormalizeFileName(_latitudeText) = [Shared].StringDecoder.Decode(490694987) Then
                        Me.GetLatitudeNsButton().Text = Global.Resources.StringDecoder.GetString(1261223078)
                    Else
                        Me.GetLatitudeNsButton().Text = [Shared].StringDecoder.Decode(490694698)
                    End If
                    Me.GetNotesTextBox().Text = DrillingHelpers.ExtractIdentifier(_latitudeText)
                    dblCoordinate1 = CDbl(DrillingHelpers.JoinParts([Shared].StringDecryptor.DecodeString(1261222979), [Shared].StringDecoder3.DecodeString(490695042), DrillingHelpers.ExtractSegment(_latitudeText, -1), [Shared].StringDecoder.Decode(490695642))) * 60
                    Me.GetSearchTextBox().Text = DrillingHelpers.ExtractIdentifier(CStr(dblCoordinate1))
                    ' The fraction of the minutes is multiplied by 60 again; minutes of 30.75
                    ' leave 0.75, which gives 45 seconds.
                    dblSeconds1 = CDbl(DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), Global.Resources.StringDecoder2.Decode(1261222979), DrillingHelpers.ExtractSegment(CStr(dblCoordinate1), -1), [Shared].StringDecoder3.DecodeString(490695307))) * 60
                    Me.GetRateTextBox().Text = DrillingHelpers.ExtractIdentifier(CStr(dblSeconds1))
                    ' Seconds are split again: the whole part goes to the rate box and the
                    ' ExtractSegment part to the latitude box.
                    Me.get_LatitudeBox().Text = DrillingHelpers.ExtractSegment(CStr(dblSeconds1), 3)

                    If DrillingHelpers.NormalizeFileName(_longitudeText) = Global.Resources.StringDecoder3.GetString(1261223261) Then
                        Me.GetLongitudeEwButton().Text = [Shared].StringDecoder3.DecodeString(490695424)
                    Else
                        Me.GetLongitudeEwButton().Text = Global.Resources.StringDecoder3.GetString(1261223499)
                    End If
                    Me.GetCodeTextBox().Text = DrillingHelpers.ExtractIdentifier(_longitudeText)
                    dblCoordinate2 = CDbl(DrillingHelpers.JoinParts(Global.Resources.CharTable.Decrypt(1261222980), [Shared].StringDecryptor.DecodeString(1261222978), DrillingHelpers.ExtractSegment(_longitudeText, -1), Global.Resources.StringDecoder3.GetString(1261223576))) * 60
                    Me.GetAmountTextBox().Text = DrillingHelpers.ExtractIdentifier(CStr(dblCoordinate2))
                    ' The seconds step mirrors the latitude one: the whole seconds go to quantity
                    ' and the remainder to the longitude box.
                    dblSeconds2 = CDbl(DrillingHelpers.JoinParts(Global.Resources.StringDecoder2.Decode(1261222983), Global.Resources.StringDecoder3.GetString(1261222996), DrillingHelpers.ExtractSegment(CStr(dblCoordinate2), -1), Global.Resources.CharTable.Decrypt(1261223588))) * 60
                    Me.GetQuantityTextBox().Text = DrillingHelpers.ExtractIdentifier(CStr(dblSeconds2))
                    Me.get_LongitudeBox().Text = DrillingHelpers.ExtractSegment(CStr(dblSeconds2), 3)
                End If

            ElseIf _activeGridMode = Global.Resources.StringDecoder2.Decode(1261223799) Then

                ' This branch turns latitude and longitude into a grid easting and northing
                ' through SharedState.objPos.
                Me.RefreshCoordinateText()
                _activeGridMode = [Shared].StringDecoder2.DecodeString(490694684)
                ' The button shows SharedState.GpsGrid, and ApplyLayoutMode receives the string
                ' that the next branch tests for.
                Me.GetConfirmButton().Text = SharedState.GpsGrid
                Me.ApplyLayoutMode(Global.Resources.CharTable.Decrypt(1261223588))

                If _latitudeText <> Global.Resources.StringDecoder2.Decode(1261222983) And _longitudeText <> Global.Resources.CharTable.Decrypt(1261222980) Then
                    ' The grid is set before the position is assigned, and easting and northing
                    ' are read only after both latitude and longitude are set.
                    DrillingHelpers.SetGridFromCommand(SharedState.GpsGrid)
                    ' The first character picks a sign prefix; the prefix, whole part, Rds and
                    ' fractional digits are concatenated and parsed by CDbl, so digits 51 and 5
                    ' parse as 51.5 with that sign.
                    SharedState.objPos.Latitude = CDbl(If(Mid(_latitudeText, 1, 1) = [Shared].StringDecoder2.DecodeString(490694948), Global.Resources.StringDecoder2.Decode(1261223156), [Shared].StringDecoder3.DecodeString(490695052)) & DrillingHelpers.ExtractIdentifier(_latitudeText) & SharedState.Rds & DrillingHelpers.ExtractSegment(_latitudeText, -1))
                    SharedState.objPos.Longitude = CDbl(If(Mid(_longitudeText, 1, 1) = [Shared].StringDecoder2.DecodeString(490694948), Global.Resources.StringDecoder2.Decode(1261223156), [Shared].StringDecoder3.DecodeString(490695052)) & DrillingHelpers.ExtractIdentifier(_longitudeText) & SharedState.Rds & DrillingHelpers.ExtractSegment(_longitudeText, -1))

                    ' One grid value fills all four boxes with fixed values instead of converting.
                    If SharedState.objPos.Grid.ToString() = Global.Resources.StringDecoder3.GetString(1261223579) Then
                        Me.GetNotesTextBox().Text = [Shared].StringDecoder3.DecodeString(490695052)
                        Me.GetSearchTextBox().Text = [Shared].StringDecoder.Decode(490695054)
                        Me.GetCodeTextBox().Text = [Shared].StringDecoder2.DecodeString(490695055)
                        Me.GetAmountTextBox().Text = [Shared].StringDecryptor.DecodeString(1261222979)
                    ElseIf Mid(SharedState.objPos.Easting.ToString(), 1, 1) = Global.Resources.CharTable.Decrypt(1261223052) Or Mid(SharedState.objPos.Northing.ToString(), 1, 1) = Global.Resources.CharTable.Decrypt(1261223052) Or SharedState.objPos.Grid = Nothing Then
                        Me.GetNotesTextBox().Text = [Shared].StringDecryptor.DecodeString(1261222979)
                        Me.GetSearchTextBox().Text = Global.Resources.StringDecoder3.GetString(1261222982)
                        Me.GetCodeTextBox().Text = Global.Resources.StringDecoder.GetString(1261222976)
                        Me.GetAmountTextBox().Text = Global.Resources.CharTable.Decrypt(1261222980)
                    Else
                        ' Each coordinate is cut to two fractional digits before being split
                        ' across the whole and fractional boxes.
                        stringCoordinate1 = DrillingHelpers.ExtractIdentifier(SharedState.objPos.Easting.ToString()) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.objPos.Easting.ToString(), 2)
                        stringCoordinate2 = DrillingHelpers.ExtractIdentifier(SharedState.objPos.Northing.ToString()) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.objPos.Northing.ToString(), 2)
                        Me.GetNotesTextBox().Text = DrillingHelpers.ExtractIdentifier(stringCoordinate1)
                        Me.GetSearchTextBox().Text = DrillingHelpers.ExtractSegment(stringCoordinate1, 2)
                        Me.GetCodeTextBox().Text = DrillingHelpers.ExtractIdentifier(stringCoordinate2)
                        Me.GetAmountTextBox().Text = DrillingHelpers.ExtractSegment(stringCoordinate2, 2)
                    End If
                End If

            ElseIf _activeGridMode = Global.Resources.CharTable.Decrypt(1261223588) Then

                ' Final step of the cycle: the boxes go back to whole degrees plus the six-place
                ' part from ExtractSegment.
                Me.RefreshCoordinateText()
                _activeGridMode = Global.Resources.StringDecoder2.Decode(1261223796)
                Me.GetConfirmButton().Text = Global.Resources.StringDecoder2.Decode(1261223796)
                Me.ApplyLayoutMode(_activeGridMode)

                If _latitudeText <> Global.Resources.StringDecoder.GetString(1261222976) And _longitudeText <> Global.Resources.StringDecoder3.GetString(1261222982) Then
                    If DrillingHelpers.NormalizeFileName(_latitudeText) = Global.Resources.CharTable.Decrypt(1261223052) Then
                        Me.GetLatitudeNsButton().Text = [Shared].StringDecoder2.DecodeString(490694808)
                    Else
                        Me.GetLatitudeNsButton().Text = Global.Resources.CharTable.Decrypt(1261223267)
                    End If
                    Me.GetNotesTextBox().Text = DrillingHelpers.ExtractIdentifier(_latitudeText)
                    Me.GetSearchTextBox().Text = DrillingHelpers.ExtractSegment(_latitudeText, 6)

                    If DrillingHelpers.NormalizeFileName(_longitudeText) = [Shared].StringDecryptor.DecodeString(1261223247) Then
                        Me.GetLongitudeEwButton().Text = Global.Resources.StringDecoder2.Decode(1261223264)
                    Else
                        Me.GetLongitudeEwButton().Text = [Shared].StringDecryptor.DecodeString(1261223277)
                    End If
                    Me.GetCodeTextBox().Text = DrillingHelpers.ExtractIdentifier(_longitudeText)
                    Me.GetAmountTextBox().Text = DrillingHelpers.ExtractSegment(_longitudeText, 6)
                End If

            End If

        End If

        SharedState.blnTextBoxChanged = True
        ' Runs even when the locations are invalid.
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Creates a point only after validation passes and SharedState.MessagePanel is disposed. The
    ''' current point is saved before the fields are cleared, so its edits are stored first.
    ''' </summary>
    Private Sub cmdCreateNewGPSCalibrationPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click

        Dim myGPSCalibrationPoint As B2B6DataGPSCalibrationPoint
        Dim intNewGPSCalibrationPointID As Integer

        ' Both change flags stay false during creation and are restored at the end on every path.
        SharedState.blnComboBoxChanged = False
        SharedState.blnTextBoxChanged = False

        If Me.ValidateCoordinateInput() Then
            If SharedState.MessagePanel.IsDisposed Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Me.SavePointDetails()
                intNewGPSCalibrationPointID = 0
                ' With no existing points, no point is created; the wait cursor is still set and
                ' reset.
                If SharedState.myB2B6Data.GPSCalibrationPoints.Length > 0 Then
                    Me.ClearFields()
                    ' The new id is one more than the largest existing id, not the count; ids 1, 2
                    ' and 5 give 6.
                    intNewGPSCalibrationPointID = SharedState.myB2B6Data.GPSCalibrationPoints.Max(Function(p) p.CalibrationPointId) + 1
                    myGPSCalibrationPoint = New B2B6DataGPSCalibrationPoint()
                    myGPSCalibrationPoint.CalibrationPointId = intNewGPSCalibrationPointID
                    ' The name is a fixed prefix followed by the new id, so point 6 gets the
                    ' prefix plus "6".
                    myGPSCalibrationPoint.CalibrationPointName = [Shared].StringDecoder.Decode(490695326) & CStr(intNewGPSCalibrationPointID)
                    _isFlagOne = False
                    SharedState.myB2B6Data.AddGpsCalibrationPoint(myGPSCalibrationPoint, False)

                    'Refresh the listbox and select the GPSCalibrationPoint
                    Me.BindPointList(SharedState.myB2B6Data.GPSCalibrationPoints.Count() - 1)
                    ' After the list is rebound with the last index selected, the combo text is
                    ' parsed as the id; CInt throws if that text is not numeric.
                    _calibrationPoint = Me.FindPointById(CInt(Me.GetPointIdComboBox().Text), SharedState.myB2B6Data)
                    Me.LoadPointDetails(CInt(Me.GetPointIdComboBox().Text))
                    _counter = Me.GetPointIdComboBox().SelectedIndex
                End If

                ' Reached only when the message panel is disposed, which is also the only path
                ' that sets the wait cursor.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        End If

        SharedState.blnTextBoxChanged = True
        SharedState.blnComboBoxChanged = True
        Menu = _mainMenu

    End Sub

    ''' <summary>
    ''' Saves the current point, then runs the main form's save handler with the same sender and
    ''' arguments; nothing is saved when validation fails.
    ''' </summary>
    Private Sub cmdSaveGPSCalibrationPointToF01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearMenuItem.Click

        If Me.ValidateCoordinateInput() Then
            Me.SavePointDetails()
            My.Forms.MainForm2.cmdSave_Click(sender, e)
        End If

        ' Restored whether or not validation passed.
        Menu = _mainMenu

    End Sub

End Class
End Namespace

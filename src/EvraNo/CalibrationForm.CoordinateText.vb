Imports [Shared]

Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits System.Windows.Forms.Form

#Region "Private Constants and Variables"
#End Region
    ''' <summary>
    ''' The mode tests are separate If blocks rather than ElseIf, so each half keeps the text from
    ''' the last block that matches. CDbl raises an exception on text that does not parse as a
    ''' number, and nothing here catches it.
    ''' </summary>
    Private Sub RefreshCoordinateText()
        Dim strHemisphere As String
        Dim strCoordinate As String
        Dim dblMin As Double
        Dim dblSec As Double
        Dim strMin As String
        Dim strDegrees As String

        If _gpsUpdatePending Then
            If _activeGridMode = [Shared].StringDecoder3.DecodeString(490695309) Then
                ' The hemisphere prefix is chosen by comparing the latitude N/S button's caption with a
                ' decoded value and taking one of two decoded prefixes.
                strHemisphere = If(GetLatitudeNsButton().Text = [Shared].StringDecoder.Decode(490694861), Resources.CharTable.Decrypt(1261223052), Resources.StringDecoder2.Decode(1261222983))
                strCoordinate = DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), GetNotesTextBox().Text, GetSearchTextBox().Text, Resources.StringDecoder2.Decode(1261222983))
                _latitudeText = strHemisphere & strCoordinate
            End If

            If _activeGridMode = Resources.CharTable.Decrypt(1261223591) Then
                strHemisphere = If(GetLatitudeNsButton().Text = [Shared].StringDecoder2.DecodeString(490694808), Resources.StringDecoder2.Decode(1261223156), [Shared].StringDecoder3.DecodeString(490695052))
                ' Dividing by 60 turns the parsed minutes into a fraction of a degree, so 30
                ' becomes 0.5. The latitude branches pass -1 to ExtractSegment, while the
                ' longitude branches pass 6.
                dblMin = CDbl(DrillingHelpers.JoinParts(Resources.StringDecoder.GetString(1261222976), GetSearchTextBox().Text, GetRateTextBox().Text, [Shared].StringDecoder3.DecodeString(490695307))) / 60
                strMin = DrillingHelpers.ExtractSegment(CStr(dblMin), -1)
                strDegrees = GetNotesTextBox().Text & [Shared].StringDecryptor.DecodeString(1261223154) & strMin
                _latitudeText = strHemisphere & strDegrees
            End If

            If _activeGridMode = Resources.CharTable.Decrypt(1261223590) Then
                strHemisphere = If(GetLatitudeNsButton().Text = [Shared].StringDecoder2.DecodeString(490694808), Resources.StringDecoder2.Decode(1261223156), [Shared].StringDecoder3.DecodeString(490695052))
                ' Seconds are divided by 60 and added to the whole minutes before a second
                ' division by 60. For example, if this text parses to 36 and the search box holds
                ' 30, dblSec = 0.6 and dblMin = 30.6 / 60 = 0.51.
                dblSec = ParseOrZero(DrillingHelpers.JoinParts(Resources.CharTable.Decrypt(1261222980), GetRateTextBox().Text, LatitudeBox.Text, [Shared].StringDecoder.Decode(490695642))) / 60
                dblMin = (ParseOrZero(GetSearchTextBox().Text) + dblSec) / 60
                strMin = DrillingHelpers.ExtractSegment(CStr(dblMin), -1)
                strDegrees = GetNotesTextBox().Text & Resources.StringDecoder.GetString(1261223273) & strMin
                _latitudeText = strHemisphere & strDegrees
            End If

            ' Skipped when the first seven characters of SharedState.GpsGrid equal a decoded
            ' value. The grid is set from GpsGrid before Easting and Northing are assigned, and
            ' Latitude is read only after both are in place.
            If _activeGridMode = [Shared].StringDecoder.Decode(490695642) And Not Mid(SharedState.GpsGrid, 1, 7) = [Shared].StringDecryptor.DecodeString(1261223581) Then
                DrillingHelpers.SetGridFromCommand(SharedState.GpsGrid)
                SharedState.objPos.Easting = CDbl(DrillingHelpers.JoinParts([Shared].StringDecoder2.DecodeString(490695055), GetNotesTextBox().Text, GetSearchTextBox().Text, Resources.StringDecoder.GetString(1261223538)))
                SharedState.objPos.Northing = CDbl(DrillingHelpers.JoinParts(Resources.StringDecoder2.Decode(1261222983), GetCodeTextBox().Text, GetAmountTextBox().Text, [Shared].StringDecoder2.DecodeString(490694684)))
                _latitudeText = DrillingHelpers.ExtractIdentifier(CStr(SharedState.objPos.Latitude)) & Resources.StringDecoder3.GetString(1261223240) & DrillingHelpers.ExtractSegment(CStr(SharedState.objPos.Latitude), -1)
            End If
            ' Cleared even when no mode matched, so the latitude half will not run again until the
            ' flag is set elsewhere.
            _gpsUpdatePending = False
        End If

        If _calibrationActive Then
            If _activeGridMode = [Shared].StringDecoder2.DecodeString(490695533) Then
                ' The longitude hemisphere is chosen from the longitude E/W button's caption, in the same
                ' way the latitude branches use the N/S button.
                strHemisphere = If(GetLongitudeEwButton().Text = [Shared].StringDecryptor.DecodeString(1261223294), [Shared].StringDecoder3.DecodeString(490694915), [Shared].StringDecoder.Decode(490695054))
                strCoordinate = DrillingHelpers.JoinParts(Resources.StringDecoder2.Decode(1261222983), GetCodeTextBox().Text, GetAmountTextBox().Text, [Shared].StringDecoder2.DecodeString(490695055))
                _longitudeText = strHemisphere & strCoordinate
            End If

            If _activeGridMode = Resources.StringDecoder3.GetString(1261223589) Then
                strHemisphere = If(GetLongitudeEwButton().Text = [Shared].StringDecoder3.DecodeString(490695424), Resources.StringDecoder.GetString(1261223295), Resources.CharTable.Decrypt(1261222980))
                dblMin = CDbl(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), GetAmountTextBox().Text, GetQuantityTextBox().Text, Resources.StringDecoder2.Decode(1261223283))) / 60
                strMin = DrillingHelpers.ExtractSegment(CStr(dblMin), 6)
                strDegrees = GetCodeTextBox().Text & Resources.StringDecoder3.GetString(1261223240) & strMin
                _longitudeText = strHemisphere & strDegrees
            End If

            If _activeGridMode = [Shared].StringDecoder3.DecodeString(490695300) Then
                strHemisphere = If(GetLongitudeEwButton().Text = Resources.StringDecoder3.GetString(1261223272), [Shared].StringDecoder.Decode(490694987), [Shared].StringDecoder2.DecodeString(490695055))
                dblSec = ParseOrZero(DrillingHelpers.JoinParts([Shared].StringDecoder3.DecodeString(490695052), GetQuantityTextBox().Text, LongitudeBox.Text, [Shared].StringDecryptor.DecodeString(1261223532))) / 60
                dblMin = (ParseOrZero(GetAmountTextBox().Text) + dblSec) / 60
                strMin = DrillingHelpers.ExtractSegment(CStr(dblMin), 6)
                strDegrees = GetCodeTextBox().Text & Resources.StringDecoder2.Decode(1261223163) & strMin
                _longitudeText = strHemisphere & strDegrees
            End If

            If _activeGridMode = [Shared].StringDecryptor.DecodeString(1261223532) And Not Mid(SharedState.GpsGrid, 1, 7) = Resources.StringDecoder.GetString(1261223749) Then
                DrillingHelpers.SetGridFromCommand(SharedState.GpsGrid)
                SharedState.objPos.Easting = CDbl(DrillingHelpers.JoinParts(Resources.StringDecoder3.GetString(1261222982), GetNotesTextBox().Text, GetSearchTextBox().Text, Resources.StringDecoder2.Decode(1261223283)))
                SharedState.objPos.Northing = CDbl(DrillingHelpers.JoinParts([Shared].StringDecoder.Decode(490695054), GetCodeTextBox().Text, GetAmountTextBox().Text, Resources.StringDecoder3.GetString(1261223576)))
                ' Same order as the latitude grid branch: set the grid, assign Easting and
                ' Northing, then read Longitude.
                _longitudeText = DrillingHelpers.ExtractIdentifier(CStr(SharedState.objPos.Longitude)) & Resources.CharTable.Decrypt(1261223140) & DrillingHelpers.ExtractSegment(CStr(SharedState.objPos.Longitude), -1)
            End If
            ' Cleared unconditionally, like _gpsUpdatePending, whether or not any longitude branch
            ' ran.
            _calibrationActive = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the parsed number, or 0 when the text is empty or does not parse.
    ''' </summary>
    Private Function ParseOrZero(ByVal strValue As String) As Double
        Dim dblValue As Double
        If Double.TryParse(strValue, dblValue) Then Return dblValue
        Return 0
    End Function

    ''' <summary>
    ''' Returns True only when the name check, the one-time uniqueness check and
    ''' GpsLocationsAreValid all pass. Each later stage runs only while blnValid is still True, so
    ''' at most one failure is reported per call.
    ''' </summary>
    Private Function ValidateCoordinateInput() As Boolean
        Dim blnValid As Boolean = True
        ' Runs before any check, on the text boxes under BackgroundPanel.
        DrillingHelpers.ResetEmptyTextBoxes(BackgroundPanel())

        If blnValid Then
            ' The name is rejected when it equals a decoded value.
            If GetPointNameTextBox().Text = Resources.StringDecoder3.GetString(1261222982) Then
                MsgBox([Shared].StringDecoder2.DecodeString(490695532), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                ' Focus and SelectAll leave the rejected name highlighted, so typing replaces it.
                GetPointNameTextBox().Focus()
                GetPointNameTextBox().SelectAll()
                blnValid = False
            End If
        End If

        If blnValid Then
            If Not _isFlagOne Then
                If DrillingHelpers.IsCalibrationPointNameUnique(GetPointNameTextBox().Text, _calibrationPoint, SharedState.myB2B6Data) Then
                    _isFlagOne = True
                Else
                    ' The message places the rejected name between two decoded fragments.
                    MsgBox([Shared].StringDecoder3.DecodeString(490695297) & GetPointNameTextBox().Text & [Shared].StringDecoder3.DecodeString(490695486), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    GetPointNameTextBox().Focus()
                    GetPointNameTextBox().SelectAll()
                    blnValid = False
                End If
            End If
        End If

        If blnValid Then
            ' The location checks run last, so they are reached only after the name has passed
            ' both earlier checks.
            If Not GpsLocationsAreValid() Then
                blnValid = False
            End If
        End If

        Return blnValid
    End Function

End Class
End Namespace

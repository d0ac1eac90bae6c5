Imports [Shared]

Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits System.Windows.Forms.Form


    Private Sub OnAddPointClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyLocationItem.Click
        Dim intNewPointID As Integer
        Dim intParenthesisIndex As Integer
        Dim strTempText As String

        ' Both change flags stay False for the whole operation and are set back to True at the end
        ' on every path, even when validation fails or no point is added.
        Cursor.Current = Cursors.WaitCursor
        blnComboBoxChanged = False
        blnTextBoxChanged = False

        If ValidateCoordinateInput() Then

            ' Unless the current point's edit lock equals the decoded value, its details are saved
            ' first, before ClearFields wipes the inputs.
            If _calibrationPoint.HandheldEditLock <> StringDecoder3.DecodeString(490695055) Then
                SavePointDetails()
            End If

            blnTextBoxChanged = False
            intNewPointID = 0

            If myB2B6Data.GPSCalibrationPoints.Length > 0 Then

                ClearFields()

                ' The new ID is one past the highest existing ID, so gaps left by deletions are
                ' never reused, e.g. IDs 1, 4, 2 give 5.
                intNewPointID = myB2B6Data.GPSCalibrationPoints.Max(Function(calibrationPoint) calibrationPoint.CalibrationPointId) + 1

                Dim newCalibrationPoint As New B2B6DataGPSCalibrationPoint
                ' The copy inherits every setting of the current point; the ID and edit lock are
                ' then overwritten so it is a separate, unlocked point.
                newCalibrationPoint = DeepCloner.CloneAs(Of B2B6DataGPSCalibrationPoint)(_calibrationPoint)
                newCalibrationPoint.CalibrationPointId = intNewPointID
                newCalibrationPoint.HandheldEditLock = Nothing

                strTempText = Global.Resources.CharTable.Decrypt(1261222980)
                intParenthesisIndex = 0
                ' Tries suffixes until the name is unique. Each failure raises the counter; from 2
                ' onward the counter is written between two decoded parts, so the second retry's
                ' suffix contains "2", the third's "3", and so on.
                While Not DrillingHelpers.IsCalibrationPointNameUnique(newCalibrationPoint.CalibrationPointName & strTempText, Nothing, myB2B6Data)
                    intParenthesisIndex += 1
                    strTempText = Global.Resources.StringDecoder3.GetString(1261223484) & If(intParenthesisIndex > 1, Global.Resources.StringDecoder3.GetString(1261223487) & CStr(intParenthesisIndex) & Global.Resources.StringDecoder2.Decode(1261223635), Global.Resources.StringDecoder.GetString(1261222976))
                End While


                ' The clone still carries the source point's name here, so this is the same base
                ' name the loop tested.
                newCalibrationPoint.CalibrationPointName = _calibrationPoint.CalibrationPointName & strTempText
                _isFlagOne = False

                newCalibrationPoint.RealLattitude = StringDecoder.Decode(490695054)
                newCalibrationPoint.RealLongitude = Global.Resources.StringDecoder.GetString(1261222976)

                myB2B6Data.AddGpsCalibrationPoint(newCalibrationPoint, True)

                ' Looks the point up by its new ID; if no entry matched, FindPointById returns a
                ' fresh empty point instead.
                _calibrationPoint = FindPointById(intNewPointID, myB2B6Data)


                ' Selects the last list entry, where the added point is expected to sit.
                BindPointList(myB2B6Data.GPSCalibrationPoints.Count - 1)
                ' The combo box text must parse as an integer ID; CInt throws otherwise.
                LoadPointDetails(CInt(GetPointIdComboBox().Text))
                GetPointNameTextBox().Focus()
                GetPointNameTextBox().SelectAll()
                _counter = GetPointIdComboBox().SelectedIndex

            End If
        End If

        blnTextBoxChanged = True
        blnComboBoxChanged = True
        Cursor.Current = Cursors.Default

        Menu = _mainMenu

    End Sub

    Private Sub OnDeletePointClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteLocationItem.Click
        Dim strCanDeleteCalibrationPoint As String
        Dim intAnswer As Double

        blnComboBoxChanged = False

        If _calibrationPoint.HandheldEditLock <> Global.Resources.StringDecoder.GetString(1261222979) Then

            ' Any result other than the decoded value compared on the next line means the point is
            ' in use; the usages are shown and nothing is deleted.
            strCanDeleteCalibrationPoint = DrillingHelpers.DescribeCalibrationPointUsages(CInt(GetPointIdComboBox().Text))
            If strCanDeleteCalibrationPoint <> Global.Resources.StringDecoder.GetString(1261222976) Then
                MsgBox(StringDecryptor.DecodeString(1261223574) & strCanDeleteCalibrationPoint, MsgBoxStyle.Exclamation, strDialogTitle)
            Else

                MsgBox(StringDecoder.Decode(490695321), MsgBoxStyle.Information, strDialogTitle)
                intAnswer = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder3.GetString(1261223578), StringDecoder.Decode(490695156), strDialogTitle)

                ' Only an answer of 6 from the panel proceeds; any other answer leaves the point
                ' in place.
                If intAnswer = MsgBoxResult.Yes Then

                    'Proceed with the delete logic

                    Cursor.Current = Cursors.WaitCursor

                    ClearFields()
                    ' Runs before the point leaves the collection, while its ID still identifies
                    ' an existing entry.
                    ClearGpsCalibrationPoint(_calibrationPoint.CalibrationPointId)

                    ' When the last point would be removed, the collection is reset and a new
                    ' point with ID 1 is added, so the list never ends empty and Add's Max call
                    ' stays valid.
                    If myB2B6Data.GPSCalibrationPoints.Length = 1 Then

                        'Create a generic calibration point, add it to our LANNEVAN object, load the points in our combo box 
                        'and select that generic calibration point in the combo box.																
                        _calibrationPoint = New B2B6DataGPSCalibrationPoint
                        myB2B6Data.GPSCalibrationPoints = Nothing
                        _calibrationPoint.CalibrationPointId = 1
                        _calibrationPoint.CalibrationPointName = StringDecoder2.DecodeString(490695507)
                        _isFlagOne = False
                        myB2B6Data.AddGpsCalibrationPoint(_calibrationPoint, False)

                    Else

                        myB2B6Data.DeleteGpsCalibrationPoint(_calibrationPoint, True)

                    End If

                    ' Rebinds and selects the first entry, then reloads the current point and
                    ' fields from its ID.
                    BindPointList(0)
                    _calibrationPoint = FindPointById(CInt(GetPointIdComboBox().Text), myB2B6Data)

                    'Selected the first cal point

                    LoadPointDetails(CInt(GetPointIdComboBox().Text))
                    _counter = GetPointIdComboBox().SelectedIndex
                End If
            End If
        End If
        blnComboBoxChanged = True
        Cursor.Current = Cursors.Default

        Menu = _mainMenu

    End Sub

    Private Sub OnOpenOptionsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GpsSettingsItem.Click
        ' The dialog is modal and disposed by Using when it closes.
        Using frmMainMenuDialog As New GpsSettingsForm
            frmMainMenuDialog.ShowDialog()
        End Using
        Menu = _mainMenu
    End Sub

    Private Sub OnValidateClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLocationItem.Click

        Dim strCanViewCalibrationPoint As String

        ' Uses the same usage helper as Delete but only reports; the in-use message omits the
        ' style and title the other messages pass.
        strCanViewCalibrationPoint = DrillingHelpers.DescribeCalibrationPointUsages(CInt(GetPointIdComboBox().Text))
        If strCanViewCalibrationPoint = Global.Resources.StringDecoder.GetString(1261222976) Then
            MsgBox(StringDecryptor.DecodeString(1261223569), MsgBoxStyle.Information, strDialogTitle)
        Else
            MsgBox(StringDecoder3.DecodeString(490695306) & strCanViewCalibrationPoint)
        End If


        Menu = _mainMenu

    End Sub

    Private Sub SetEmptyTitle(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.GotFocus
        ' Description text that the helper reports as bracketed is replaced with a decoded value.
        If DrillingHelpers.IsBracketedText(GetDescriptionTextBox()) Then
            GetDescriptionTextBox().Text = StringDecoder2.DecodeString(490695055)
        End If
        Menu = _mainMenu
    End Sub

    Private Sub RestoreTitle(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.LostFocus
        ' Puts back _originalText only when the description box holds exactly this decoded value.
        If GetDescriptionTextBox().Text = StringDecryptor.DecodeString(1261222979) Then
            GetDescriptionTextBox().Text = _originalText
        End If
        Menu = _mainMenu
    End Sub

#Region "Private Methods"
    Private Sub ClearFields()
        GetPointNameTextBox().Text = Global.Resources.StringDecoder2.Decode(1261222983)
        ' The grid mode, confirm button caption and layout are all set from one decoded value,
        ' keeping them in step.
        _activeGridMode = StringDecryptor.DecodeString(1261223568)
        GetConfirmButton().Text = _activeGridMode
        ApplyLayoutMode(_activeGridMode)
        GetNotesTextBox().Text = StringDecoder2.DecodeString(490695055)
        GetSearchTextBox().Text = StringDecryptor.DecodeString(1261222979)
        GetRateTextBox().Text = Global.Resources.StringDecoder3.GetString(1261222982)
        LatitudeBox.Text = Global.Resources.StringDecoder.GetString(1261222976)
        GetCodeTextBox().Text = Global.Resources.CharTable.Decrypt(1261222980)
        GetAmountTextBox().Text = Global.Resources.StringDecoder2.Decode(1261222983)
        GetQuantityTextBox().Text = StringDecoder3.DecodeString(490695052)
        LongitudeBox.Text = StringDecoder.Decode(490695054)
        GetDescriptionTextBox().Text = StringDecoder2.DecodeString(490695055)

    End Sub

    Private Sub BindPointList(ByVal intInitialSelectedIndex As Integer)

        ' Clearing the data source first forces the list to be rebuilt even when the same array is
        ' assigned again.
        GetPointIdComboBox().DataSource = Nothing
        GetPointIdComboBox().DataSource = myB2B6Data.GPSCalibrationPoints
        GetPointIdComboBox().DisplayMember = StringDecryptor.DecodeString(1261223469)

        GetPointIdComboBox().SelectedIndex = intInitialSelectedIndex

    End Sub

    ''' <summary>
    ''' Returns the first point with a matching ID, or a new empty point when the array is Nothing
    ''' or has no match, so callers never receive Nothing.
    ''' </summary>
    Private Function FindPointById(ByVal intPointID As Integer, ByVal objB2B6Data As B2B6Data) As B2B6DataGPSCalibrationPoint
        Dim CalibrationPoint As New B2B6DataGPSCalibrationPoint
        If objB2B6Data.GPSCalibrationPoints Is Nothing Then Return CalibrationPoint

        For Each existingPoint As B2B6DataGPSCalibrationPoint In objB2B6Data.GPSCalibrationPoints
            If existingPoint.CalibrationPointId = intPointID Then Return existingPoint
        Next

        Return CalibrationPoint
    End Function
#End Region
End Class
End Namespace

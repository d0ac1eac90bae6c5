Option Explicit On

Imports [Shared]
Imports Resources

Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits System.Windows.Forms.Form

    Friend LatitudeLabel As System.Windows.Forms.Label
    Friend LatitudeBox As System.Windows.Forms.TextBox
    Friend LongitudeBox As System.Windows.Forms.TextBox

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        ' Both flags stay False during setup, so filling and preselecting the combo do not run the
        ' validate-and-save path in OnLocationComboChanged.
        SharedState.blnComboBoxChanged = False
        SharedState.blnTextBoxChanged = False

        Call WireFocusHandlers()
        Call ClearFields()
        Call WireTextChangedHandlers()

        Call ApplyLayoutMode(_activeGridMode)

        ' With no stored points, one point with id 1 is added so the list has an entry and the
        ' CInt conversions of the combo text below have a number to parse.
        If SharedState.myB2B6Data.GPSCalibrationPoints Is Nothing Then
            _calibrationPoint.CalibrationPointId = 1
            _calibrationPoint.CalibrationPointName = Resources.StringDecoder.GetString(1261223611)
            _isFlagOne = False
            SharedState.myB2B6Data.AddGpsCalibrationPoint(_calibrationPoint, False)
        End If

        Call BindPointList(0)

        If (IntIDIJklocatie > 0) Then
            ' The combo text holds the point id as a string, and later code reads it back with
            ' CInt.
            GetPointIdComboBox.Text = CStr(IntIDIJklocatie)
            _counter = GetPointIdComboBox.SelectedIndex
        End If

        _calibrationPoint = FindPointById(CInt(GetPointIdComboBox.Text), SharedState.myB2B6Data)

        Call LoadPointDetails(CInt(GetPointIdComboBox.Text))

        If GetDescriptionTextBox.Text = Resources.StringDecoder.GetString(1261222976) Then
            GetDescriptionTextBox.Text = _originalText
        End If

        ' Change handling is switched on only after the fields hold the loaded point.
        SharedState.blnComboBoxChanged = True
        SharedState.blnTextBoxChanged = True
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu

    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Invalid coordinates cancel the close, so the user stays on the form to correct them.
        If (ValidateCoordinateInput()) Then

            Cursor.Current = Cursors.WaitCursor

            If (DrillingHelpers.IsBracketedText(GetDescriptionTextBox) = True) Then
                GetDescriptionTextBox.Text = Resources.StringDecoder3.GetString(1261222982)
            End If

            ' The fields are copied into _calibrationPoint first, so the store update by id below
            ' works from the edited values.
            Call SavePointDetails()

            Call DeepCloner.CloneRecursive(_calibrationPoint)
            Call DrillingHelpers.UpdateCalibrationPoint(_calibrationPoint.CalibrationPointId, SharedState.myB2B6Data)

            Cursor.Current = Cursors.Default

            IntIDIJklocatie = CInt(GetPointIdComboBox.Text)
        Else
            e.Cancel = True
        End If

        ' Runs whether or not the close was cancelled.
        Me.GetSoftKeyboard.Enabled = False
        Cursor.Current = Cursors.Default
        Me.Menu = _mainMenu

    End Sub

    Private Sub OnLocationComboChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointIdComboBox.SelectedIndexChanged

        Dim blnComboBoxChangedBack As Boolean

        If (SharedState.blnComboBoxChanged = True) Then
            ' Example: going from index 2 to 5 with invalid input sets SelectedIndex back to 2.
            ' The flag is False while that happens, so the re-raised event skips this block. The
            ' flag is then restored.
            If (ValidateCoordinateInput() = False) Then
                blnComboBoxChangedBack = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = False
                GetPointIdComboBox.SelectedIndex = _counter
                SharedState.blnComboBoxChanged = blnComboBoxChangedBack
            Else
                Cursor.Current = Cursors.WaitCursor
                SharedState.blnTextBoxChanged = False

                ' _calibrationPoint still refers to the point being left, so its edits are saved
                ' before the new point is looked up.
                Call SavePointDetails()

                _calibrationPoint = FindPointById(CInt(GetPointIdComboBox.Text), SharedState.myB2B6Data)

                Call ClearFields()

                Call LoadPointDetails(CInt(GetPointIdComboBox.Text))

                GetPointIdComboBox.Focus()
                SharedState.blnTextBoxChanged = True
                ' The new index becomes the one to revert to when a later switch is refused.
                _counter = GetPointIdComboBox.SelectedIndex
                Cursor.Current = Cursors.Default
            End If
        End If

        Me.Menu = _mainMenu

    End Sub

End Class
End Namespace

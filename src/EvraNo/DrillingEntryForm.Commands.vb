Imports System.ComponentModel
Imports [Shared]

Namespace EvraNo
    Partial Public Class DrillingEntryForm
        Inherits System.Windows.Forms.Form

#Region "Main menu & DataItems"


#End Region

#Region "Menu's, Buttons Click and Form events"

        ''' <summary>
        ''' Change tracking is switched off while controls are reset, filled and loaded, so
        ''' programmatic text changes are not treated as user edits (OnReferenceSurfaceSelected
        ''' ignores them); it is switched back on only after UpdateDependentFields.
        ''' </summary>
        Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Cursor.Current = Cursors.WaitCursor
            SharedState.blnTextBoxChanged = False
            Me.ResetControlTexts()

            ' A locked drilling cannot be edited on the handheld
            If Me.curDrilling.HandheldEditLock = Global.Resources.CharTable.Decrypt(1261223130) Then
                DrillingHelpers.DisableInputControls(Me.ContentPanel)
            End If

            ' HookTextChanged runs before LoadDrillingData, so the loaded values pass through the
            ' hooked handlers while blnTextBoxChanged is still False.
            Me.PopulateLists()
            Me.ApplyModeVisibility([Shared].StringDecoder3.DecodeString(490694787))
            Me.ApplyModeVisibility(Global.Resources.StringDecoder3.GetString(1261223256))
            Me.HookTextChanged()
            Me.LoadDrillingData(Me.intcurDrillingID)

            ' When the ground level box holds this resource value after loading, it is given another value
            ' and fully selected so the first key press replaces it, and its decimal box is set at
            ' the same time.
            If Me.GroundLevelTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980) Then
                Me.GroundLevelTextBox.Text = [Shared].StringDecoder2.DecodeString(490695064)
                Me.GroundLevelTextBox.SelectAll()
                Me.GroundLevelDecimalTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222979)
            End If
            Me.UpdateDependentFields()

            SharedState.blnTextBoxChanged = True
            Cursor.Current = Cursors.Default
            Menu = _mainMenu
            Menu = _mainMenu
        End Sub

        ''' <summary>
        ''' The form closes only when no entry is left pending in the chosen category and the depth
        ''' check passes; in every other case e.Cancel keeps it open with nothing saved.
        ''' </summary>
        Private Sub OnFormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
            ' Runs before the confirmation, so the focus move happens even when the close is later
            ' cancelled.
            Me.FocusEmptyField()
            If Me.ValidateCategoryFields() Then
                ' A failed depth check cancels the close, so the user stays on the form to correct
                ' the depths instead of losing them.
                If Me.ValidateDepthOverlaps() Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The input panel is disabled before saving, and the depth fields are cleared
                    ' only after the save has read them.
                    Me.InputPanel.Enabled = False
                    Me.SaveDrillingData()
                    Me.ClearDepthFields()
                    Cursor.Current = Cursors.Default
                Else
                    e.Cancel = True
                End If
                Menu = _mainMenu
            Else
                e.Cancel = True
            End If
        End Sub

        ''' <summary>
        ''' Acts only while change tracking is on, so selections made during loading are ignored. On
        ''' the user's Yes it replaces the selected reference surface with the one from the level
        ''' list's height reference point and detaches this drilling's measurement in that list.
        ''' </summary>
        Private Sub OnReferenceSurfaceSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox2.SelectionChangeCommitted
            If SharedState.blnTextBoxChanged Then
                Dim x As B2B6DataProjectLevelList = Nothing
                Dim myHeightReferencePoint As B2B6DataHeightReferencePoint = Nothing

                ' x stays Nothing when no level list has a measurement for this drilling, and then
                ' nothing changes.
                x = DrillingHelpers.FindLevelListByMeasurement(Me.curDrilling.ID, Me.curProject)
                If Not x Is Nothing Then
                    Dim myRes As Double = DrillingHelpers.CloseMessagePanel(Me, [Shared].StringDecoder.Decode(490694844) & x.LevelListName & Global.Resources.StringDecoder3.GetString(1261223259), Global.Resources.CharTable.Decrypt(1261223143), SharedState.strDialogTitle)
                    ' The dialog result is held as a Double and compared with MsgBoxResult.Yes;
                    ' any other answer leaves the combo box and the level list untouched.
                    If myRes = MsgBoxResult.Yes Then
                        ' The level list stores the reference point ID as text, so it is parsed
                        ' before the lookup.
                        myHeightReferencePoint = DrillingHelpers.FindHeightReferencePoint(DrillingHelpers.ParseIntegerSafe(x.HeightReferencePointID), SharedState.myB2B6Data)

                        ' reload the reference list
                        Me.CategoryComboBox2.Items.Remove([Shared].StringDecryptor.DecodeString(1261223109))
                        ' Together with the removal above, this adds the reference point's surface
                        ' and then re-adds the removed resource item, so that item ends up after
                        ' the new surface; the previously shown text is then removed and the
                        ' surface selected.
                        Me.CategoryComboBox2.Items.Add(myHeightReferencePoint.ReferenceSurface)
                        Me.CategoryComboBox2.Items.Add([Shared].StringDecoder3.DecodeString(490695142))
                        Me.CategoryComboBox2.Items.Remove(Me.CategoryComboBox2.Text)
                        Me.CategoryComboBox2.Text = myHeightReferencePoint.ReferenceSurface

                        ' Only the first measuring that names this drilling and carries the
                        ' resource gauge tube value is changed: its drilling ID is overwritten and
                        ' its position name rebuilt from the drilling name, and the loop then
                        ' stops.
                        If Not x.IndividualMeasurings Is Nothing Then
                            Dim indM() As B2B6DataProjectLevelListIndividualMeasuring
                            indM = x.IndividualMeasurings
                            For itr As Integer = 0 To indM.Length - 1
                                Dim inM As B2B6DataProjectLevelListIndividualMeasuring = indM(itr)
                                ' The drilling ID is converted with CStr because the measuring
                                ' stores it as text; VB And evaluates both comparisons on every
                                ' pass.
                                If inM.SIKB2000DrillingID = CStr(Me.curDrilling.ID) And inM.SIKB2000DrillingGaugeTubeID = Global.Resources.StringDecoder3.GetString(1261222982) Then
                                    inM.SIKB2000DrillingID = Global.Resources.CharTable.Decrypt(1261222980)
                                    inM.PositionName = [Shared].StringDecoder2.DecodeString(490694789) & Me.curDrilling.DrillingName
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' The GPS dialog opens only when CheckRequiredFilesExist passes, and the position fields
        ''' are shown only if that dialog set the shared accepted flag.
        ''' </summary>
        Private Sub OnGpsTestClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GpsButton.Click
            If DrillingHelpers.CheckRequiredFilesExist() = True Then

                Using frmGps As New GpsPositionForm
                    frmGps.blnShowOkGpsTestMessage = True
                    frmGps.ShowDialog()
                End Using
                If SharedState.blnLatLonAccepted = True Then
                    Me.ShowPositionFields()
                    ' The shared flag is cleared after use, so a later dialog that is cancelled
                    ' does not show the position fields again.
                    SharedState.blnLatLonAccepted = False
                End If

            End If

            Menu = _mainMenu
        End Sub

        Private Sub OnGpsSettingsClick(ByVal sender As Object, ByVal e As EventArgs) Handles CopyMenuItem.Click
            ' The settings dialog is modal and the Using block disposes it once it closes.
            Using frmGps As New GpsSettingsForm
                frmGps.ShowDialog()
            End Using
            Menu = _mainMenu

        End Sub

        Private Sub OnConvertGpsLocationClick(ByVal sender As Object, ByVal e As EventArgs) Handles PasteMenuItem.Click
            DrillingHelpers.OnConvertClick(Me.LatitudeNsButton, Me.LatitudeTextBox, Me.LatitudeDecimalTextBox, Me.LongitudeEwButton, Me.LongitudeTextBox, Me.LongitudeDecimalTextBox)
            Menu = _mainMenu
        End Sub

        ''' <summary>
        ''' Nothing is saved and MainForm2's cmdSave_Click is not called when the depth check fails;
        ''' otherwise the same sender and event arguments are passed on after the drilling is saved.
        ''' </summary>
        Private Sub OnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuItem.Click
            If Me.ValidateDepthOverlaps() Then
                Me.SaveDrillingData()
                My.Forms.MainForm2.cmdSave_Click(sender, e)
            End If
            Menu = _mainMenu
        End Sub

        ''' <summary>
        ''' Tracking is switched off while visibility is reapplied, then set back to its earlier
        ''' value rather than to True, so a change raised during OnFormLoad leaves tracking off
        ''' until loading ends.
        ''' </summary>
        Private Sub OnDataEntryChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox.SelectedIndexChanged
            Dim myTextBoxChangedStatus As Boolean = SharedState.blnTextBoxChanged
            SharedState.blnTextBoxChanged = False
            ' The resource mode is applied first and the selected category second, so the
            ' category's visibility settings are applied last.
            Me.ApplyModeVisibility(Global.Resources.StringDecoder2.Decode(1261223248))
            Me.ApplyModeVisibility(Me.CategoryComboBox.Text)
            SharedState.blnTextBoxChanged = myTextBoxChangedStatus

        End Sub

#End Region

        ''' <summary>
        ''' Runs the branch whose category equals the combo box text. Each branch validates its own
        ''' inputs, copies them into the drilling model, clears its input boxes and picks the
        ''' category to show next. The combo box text is not changed until the end, so each test
        ''' sees the category that was selected when the click happened.
        ''' </summary>
        Private Sub OnAddLayerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
            Dim myCurText As String

            ' This stays the current category when no branch matches or validation fails, so the
            ' selection is shown again unchanged.
            myCurText = Me.CategoryComboBox.Text

            If Me.CategoryComboBox.Text = [Shared].StringDecoder2.DecodeString(490694788) Then
                If Me.ValidateCasingTop() = True Then
                    Me._statusMessage = Global.Resources.StringDecoder2.Decode(1261223251)

                    ' Comparing before assigning means MarkDataChanged is called only when the
                    ' stored value actually differs.
                    If Not curDrilling.DepthCasingTop = Me.CasingTopTextBox.Text Then
                        curDrilling.DepthCasingTop = Me.CasingTopTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If
                    If Not curDrilling.DepthCasingBottom = Me.CasingBottomTextBox.Text Then
                        curDrilling.DepthCasingBottom = Me.CasingBottomTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If
                    Me.CasingTopTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
                    Me.CasingBottomTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
                    myCurText = [Shared].StringDecryptor.DecodeString(1261223262)
                End If
            End If
            If Me.CategoryComboBox.Text = Global.Resources.CharTable.Decrypt(1261223241) Then
                If Me.ValidateFilterShingleLayers2() = True Then
                    Dim newfilter As New B2B6DataProjectSIKB2000DrillingFilterShingleLayer
                    Dim intI As Integer

                    If Not curDrilling.FilterShingleLayers Is Nothing Then
                        ' The new ID is one more than the value GetMaxFilterShingleLayerId
                        ' returns; for example, 5 gives 6, and a drilling with no layer array
                        ' starts at 1.
                        intI = DrillingHelpers.GetMaxFilterShingleLayerId(Me.curDrilling) + 1
                        newfilter.ID = intI
                    Else
                        newfilter.ID = 1
                    End If

                    Me._statusMessage = [Shared].StringDecoder3.DecodeString(490694786) & newfilter.ID.ToString

                    If Not newfilter.DepthTop = Me.FilterGravelTopTextBox.Text Then
                        newfilter.DepthTop = Me.FilterGravelTopTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If
                    If Not newfilter.DepthBottom = Me.FilterGravelBottomTextBox.Text Then
                        newfilter.DepthBottom = Me.FilterGravelBottomTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If

                    Me.FilterGravelTopTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
                    Me.FilterGravelBottomTextBox.Text = [Shared].StringDecoder.Decode(490695054)
                    ' The layer's ID and depths are all set before it is added to the drilling.
                    curDrilling.AddFilterShingleLayer(newfilter, True)

                    myCurText = [Shared].StringDecoder2.DecodeString(490694791)
                End If
            End If
            If Me.CategoryComboBox.Text = Global.Resources.StringDecoder.GetString(1261223278) Then
                If Me.ValidateBentonietLayerRanges() = True Then
                    Dim newIsol As New B2B6DataProjectSIKB2000DrillingBentonietLayer
                    Dim intI As Integer

                    If Not curDrilling.BentonietLayers Is Nothing Then
                        ' IDs follow the filter layer rule: if GetMaxBentonietLayerId returns 3
                        ' the new layer gets 4, and a drilling without a layer array starts at 1.
                        intI = DrillingHelpers.GetMaxBentonietLayerId(Me.curDrilling) + 1
                        newIsol.ID = intI
                    Else
                        newIsol.ID = 1
                    End If
                    Me._statusMessage = [Shared].StringDecoder.Decode(490694847) & newIsol.ID.ToString

                    If Not newIsol.DepthTop = Me.BentoniteTopTextBox.Text Then
                        newIsol.DepthTop = Me.BentoniteTopTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If
                    If Not newIsol.DepthBottom = Me.BentoniteBottomTextBox.Text Then
                        newIsol.DepthBottom = Me.BentoniteBottomTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If

                    Me.BentoniteTopTextBox.Text = [Shared].StringDecoder.Decode(490695054)
                    Me.BentoniteBottomTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)

                    curDrilling.AddBentonietLayer(newIsol, True)
                    myCurText = [Shared].StringDecryptor.DecodeString(1261223257)
                End If
            End If
            If Me.CategoryComboBox.Text = Global.Resources.CharTable.Decrypt(1261223240) Then
                If Me.ValidateGaugeTubeCount() = True Then
                    Dim newFilter As New B2B6DataProjectSIKB2000DrillingGaugeTube
                    Dim intI As Integer

                    ' The null test is reversed compared with the layer branches, but the result
                    ' is the same: 1 when there are no tubes, otherwise one more than
                    ' GetMaxGaugeTubeId.
                    If curDrilling.GaugeTubes Is Nothing Then
                        newFilter.ID = 1
                    Else
                        intI = DrillingHelpers.GetMaxGaugeTubeId(Me.curDrilling) + 1
                        newFilter.ID = intI
                    End If

                    If Not newFilter.DepthFilterTop = Me.FilterTopTextBox.Text Then
                        newFilter.DepthFilterTop = Me.FilterTopTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If
                    If Not newFilter.DepthFilterBottom = Me.FilterBottomTextBox.Text Then
                        newFilter.DepthFilterBottom = Me.FilterBottomTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If

                    Me.FilterTopTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
                    Me.FilterBottomTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979)

                    Me.curDrilling.AddGaugeTube(newFilter, True)

                    ' Runs after AddGaugeTube, so the rebuild includes the new tube.
                    Call DrillingHelpers.RebuildGaugeTubes(curDrilling)
                    ' The filter depths are read back from the new tube after they are assigned,
                    ' so the message shows the values actually stored.
                    Me._statusMessage = [Shared].StringDecoder2.DecodeString(490694790) & CStr(newFilter.DepthFilterTop) & Global.Resources.CharTable.Decrypt(1261223088) & CStr(newFilter.DepthFilterBottom)

                    myCurText = Global.Resources.StringDecoder3.GetString(1261223258)
                End If
            End If
            If Me.CategoryComboBox.Text = Global.Resources.StringDecoder2.Decode(1261223250) Then
                If Me.ValidateGaugeTubeFields() = True Then
                    ' With exactly one tube, that tube is used without needing a list selection;
                    ' with more tubes, the list box index is mapped through FindItemIndex to a
                    ' tube ID.
                    If DrillingHelpers.CountGaugeTubes(Me.curDrilling) = 1 Then
                        Me.curGaugetube = DrillingHelpers.FindGaugeTube(DrillingHelpers.GetMinGaugeTubeId(Me.curDrilling), Me.curDrilling)
                    End If
                    If DrillingHelpers.CountGaugeTubes(Me.curDrilling) > 1 Then
                        Me.curGaugetube = DrillingHelpers.FindGaugeTube(Me.FindItemIndex(Me.ItemsListBox.SelectedIndex), Me.curDrilling)
                    End If
                    Me._statusMessage = Global.Resources.CharTable.Decrypt(1261223243) & Me.curGaugetube.ID.ToString & Global.Resources.StringDecoder2.Decode(1261223261)
                    ' The stored value joins the two top-of-pipe boxes, with a separator only
                    ' when the decimal box differs from a resource value, and gets a prefix when
                    ' TopOfPipePlusMinusButton's first character matches a resource character. IIf evaluates
                    ' both branches every time.
                    If Not Me.curGaugetube.GaugeTubeTopRelatedToSurfaceLevel = CStr(IIf(Mid(Me.TopOfPipePlusMinusButton.Text, 1, 1) = [Shared].StringDecryptor.DecodeString(1261223247), [Shared].StringDecoder.Decode(490694987) & Me.TopOfPipeTextBox.Text & CStr(IIf(Not Me.TopOfPipeDecimalTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982), Global.Resources.StringDecoder.GetString(1261223273), [Shared].StringDecoder2.DecodeString(490695055))) & Me.TopOfPipeDecimalTextBox.Text, Me.TopOfPipeTextBox.Text & CStr(IIf(Not Me.TopOfPipeDecimalTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983), [Shared].StringDecoder3.DecodeString(490695027), Global.Resources.StringDecoder.GetString(1261222976))) & Me.TopOfPipeDecimalTextBox.Text)) Then
                        Me.curGaugetube.GaugeTubeTopRelatedToSurfaceLevel = CStr(IIf(Mid(Me.TopOfPipePlusMinusButton.Text, 1, 1) = [Shared].StringDecoder2.DecodeString(490694948), [Shared].StringDecoder3.DecodeString(490694915) & Me.TopOfPipeTextBox.Text & CStr(IIf(Not Me.TopOfPipeDecimalTextBox.Text = [Shared].StringDecryptor.DecodeString(1261222979), Global.Resources.StringDecoder3.GetString(1261223240), [Shared].StringDecoder.Decode(490695054))) & Me.TopOfPipeDecimalTextBox.Text, Me.TopOfPipeTextBox.Text & CStr(IIf(Not Me.TopOfPipeDecimalTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980), Global.Resources.StringDecoder2.Decode(1261223163), Global.Resources.StringDecoder3.GetString(1261222982))) & Me.TopOfPipeDecimalTextBox.Text))
                        DrillingHelpers.MarkDataChanged()
                    End If
                    Me.TopOfPipeTextBox.Text = Global.Resources.StringDecoder2.Decode(1261222983)
                    Me.TopOfPipeDecimalTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052)
                    myCurText = [Shared].StringDecryptor.DecodeString(1261223256)
                End If
            End If
            ' The drilling is saved first, and the sample is then added to the chosen tube with a
            ' new ID and a creation time before the sample dialog opens.
            If Me.CategoryComboBox.Text = Global.Resources.CharTable.Decrypt(1261223242) Then
                If Me.ValidateGaugeTubeSelection() = True Then
                    Cursor.Current = Cursors.WaitCursor
                    Me.SaveDrillingData()
                    If DrillingHelpers.CountGaugeTubes(Me.curDrilling) = 1 Then
                        Me.curGaugetube = DrillingHelpers.FindGaugeTube(DrillingHelpers.GetMinGaugeTubeId(Me.curDrilling), Me.curDrilling)
                    End If
                    If DrillingHelpers.CountGaugeTubes(Me.curDrilling) > 1 Then
                        Me.curGaugetube = DrillingHelpers.FindGaugeTube(Me.FindItemIndex(Me.ItemsListBox.SelectedIndex), Me.curDrilling)
                    End If

                    Dim newGWS As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample()

                    If Not Me.curGaugetube.GroundWaterSamples Is Nothing Then
                        ' If GetMaxGroundWaterSampleId returns 2 the new sample gets ID 3; a tube
                        ' with no sample array starts at 1.
                        newGWS.ID = DrillingHelpers.GetMaxGroundWaterSampleId(Me.curGaugetube) + 1
                    Else
                        newGWS.ID = 1
                    End If

                    ' The timestamp includes seconds, so samples created within the same minute
                    ' still get different creation values.
                    newGWS.IdCreationDate = DrillingHelpers.FormatDateTimeWithSeconds(DateTime.Now)

                    Me.curGaugetube.AddGroundWaterSample(newGWS, False)

                    Me._statusMessage = Global.Resources.CharTable.Decrypt(1261223243) & Me.curGaugetube.ID.ToString & _
                                Global.Resources.StringDecoder2.Decode(1261223260) & newGWS.ID.ToString

                    Using frmGWO As New EntryForm2()
                        frmGWO.curProject = curProject
                        frmGWO.curDrilling = curDrilling
                        frmGWO.curGaugetube = curGaugetube
                        ' The dialog receives the new sample's ID, so it edits the sample that was
                        ' just added.
                        frmGWO.intcurGWMID = newGWS.ID
                        frmGWO.ShowDialog()
                    End Using
                    ' The next category depends on whether the casing top still equals a resource
                    ' value.
                    myCurText = If(curDrilling.DepthCasingTop = [Shared].StringDecoder3.DecodeString(490695052), Global.Resources.StringDecoder.GetString(1261223272), Global.Resources.CharTable.Decrypt(1261223240))

                End If
            End If
            If Me.CategoryComboBox.Text = [Shared].StringDecoder3.DecodeString(490694813) Then
                If Me.ValidateGroundWaterLevel() = True Then
                    Me._statusMessage = Global.Resources.StringDecoder.GetString(1261223078)

                    ' Built like the gauge tube value: the two boxes are joined, with a separator
                    ' only when GroundwaterLevelDecimalTextBox differs from a resource value.
                    If Not curDrilling.DepthGroundWaterLevel = Me.GroundwaterLevelTextBox.Text & CStr(IIf(Not Me.GroundwaterLevelDecimalTextBox.Text = [Shared].StringDecoder3.DecodeString(490695052), [Shared].StringDecoder.Decode(490694846), Global.Resources.CharTable.Decrypt(1261222980))) & Me.GroundwaterLevelDecimalTextBox.Text Then
                        Me.curDrilling.DepthGroundWaterLevel = Me.GroundwaterLevelTextBox.Text & CStr(IIf(Not Me.GroundwaterLevelDecimalTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055), [Shared].StringDecryptor.DecodeString(1261223154), [Shared].StringDecoder3.DecodeString(490695052))) & Me.GroundwaterLevelDecimalTextBox.Text
                        DrillingHelpers.MarkDataChanged()
                    End If

                    Me.GroundwaterLevelTextBox.Text = [Shared].StringDecoder.Decode(490695054)
                    Me.GroundwaterLevelDecimalTextBox.Text = [Shared].StringDecoder2.DecodeString(490695055)
                    myCurText = Global.Resources.StringDecoder.GetString(1261223275)
                End If
            End If

            ' The item list is rebuilt and the matching entry selected before the category
            ' changes, so the list reflects anything just added.
            Me.PopulateItems()
            Me.SelectMatchingItem()

            ' When no branch ran or its validation failed, this restores the text that was read at
            ' the start.
            Me.CategoryComboBox.Text = myCurText

            Me.ApplyButton.Text = Global.Resources.CharTable.Decrypt(1261223253)

            Cursor.Current = Cursors.Default
            Menu = _mainMenu
        End Sub

    End Class
End Namespace

Namespace EvraNo
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Load handler that prepares the screen: it pauses the shared change flags, adds a first level
    ''' list and reference point if none exist, binds and selects data, then turns the flags back on
    ''' and attaches the menu.
    ''' </summary>
    Private Sub RefreshLevelData(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        HookFocusEvents()
        ' All three shared change flags stay False while the form fills its own controls, and go
        ' back to True only after loading has finished.
        Global.[Shared].SharedState.blnTextBoxChanged = False
        Global.[Shared].SharedState.blnComboBoxChanged = False
        Global.[Shared].SharedState.blnCheckBoxChanged = False
        ' The fields are reset before the TextChanged handlers are hooked, so the reset never
        ' reaches those handlers.
        ResetFormFields()
        HookTextChangedEvents()

        ' With no level lists in the project, a first list with ID 1 is built from stored strings
        ' and added. Its angle unit is picked by comparing the degrees/gons button's current text, which
        ' is overwritten with strGradenGons only near the end of this handler.
        If curProject.LevelLists Is Nothing Then
            _levelList.ID = 1
            _levelList.LevelListName = Global.Resources.StringDecoder.GetString(1261223682)
            _levelList.AngleUnit = If(GetDegreesGonsButton().Text = Global.[Shared].StringDecoder.Decode(490695391), Global.Resources.CharTable.Decrypt(1261223763), Global.Resources.StringDecoder2.Decode(1261223722))
            ' The new list's name starts out marked as not validated.
            blnWaterpasStaatNaamIsValidated = False
            curProject.AddLevelList(_levelList, False)
        End If

        ' With no height reference points, the user sees a message and a default point with ID 1
        ' is added to the shared data. The position box then copies the combo text and is locked.
        If Global.[Shared].SharedState.myB2B6Data.HeightReferencePoints Is Nothing Then
            MsgBox(Global.[Shared].StringDecoder3.DecodeString(490695365), MsgBoxStyle.Information, Global.[Shared].SharedState.strDialogTitle)
            _heightReferencePoint.ReferencePointId = 1
            _heightReferencePoint.ReferencePointName = Global.Resources.StringDecoder.GetString(1261223693)
            _heightReferencePoint.FixedPointHeight = Global.Resources.CharTable.Decrypt(1261223762)
            Global.[Shared].SharedState.myB2B6Data.AddHeightReferencePoint(_heightReferencePoint, False)
            GetCommentTextBox().Text = GetStaatComboBox().Text
            GetCommentTextBox().Enabled = False
        End If

        ' Reference points and combo items are loaded before the level lists are bound and
        ' selected. SelectLevelList needs the item selector's text to be numeric, because CInt
        ' throws on text such as an empty string.
        LoadReferencePoints()
        FillComboItems()
        BindLevelLists(0)
        SelectLevelList2(intcboWaterpasStaatIndex)
        SelectLevelList(CInt(GetItemSelector().Text))
        RefreshControls()

        ' If the selected list has no measurements yet, the batch label and position box get
        ' stored default texts.
        If _levelList.IndividualMeasurings Is Nothing Then
            GetBatchLabel().Text = Global.Resources.StringDecoder3.GetString(1261222997)
            GetCommentTextBox().Text = Global.Resources.StringDecoder.GetString(1261223565)
        End If

        ' The degrees/gons button text is replaced only after the angle-unit check above has read its old
        ' value.
        GetDegreesGonsButton().Text = Global.[Shared].SharedState.strGradenGons
        Global.[Shared].SharedState.blnTextBoxChanged = True
        Global.[Shared].SharedState.blnComboBoxChanged = True
        Global.[Shared].SharedState.blnCheckBoxChanged = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Menu = GetMenuBar()
    End Sub
End Class
End Namespace

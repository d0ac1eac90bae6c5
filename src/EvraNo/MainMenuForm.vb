Imports [Shared]

Namespace EvraNo
''' <summary>
''' Acts as a launcher for the field tools. Each button handler checks the licence through
''' SharedState.IsAuthorised and DrillingHelpers.CheckActivationState, then opens that tool's form
''' modally, usually after handing it curProject. On load the form greys out the buttons of tools
''' that are not authorised and fills the help combo box from a two-row table of keys and captions
''' built by FillarrHelpTopics. Picking a caption maps it back to its key through HelpTopicIndex,
''' which selects one DisplayInfo routine; that routine assembles a text, shows it in frm0Info, and
''' the combo box then returns to its first entry. The shared flag SharedState.blnComboBoxChanged
''' stops the load-time filling from opening a help window, and arrow keys are passed to Navigate to
''' move between the controls on pnlAchtergrond.
''' </summary>
Public Class MainMenuForm

#Region "Declare variables"
  ''' <summary>
  ''' Project given to every tool dialog that takes one; curProject is assigned before ShowDialog.
  ''' The height reference, GPS calibration and GPS settings dialogs are opened without it. Until
  ''' something assigns this public field, it holds the new instance created here.
  ''' </summary>
  Public curProject As New B2B6DataProject
#End Region

#Region "Buttons"
  ''' <summary>
  ''' Saving from this menu reuses the save handler on MainForm2, passing this menu item as sender
  ''' along with the original event arguments, so this form has no save logic of its own.
  ''' </summary>
  Private Sub cmdBestandOpslaan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBestandOpslaan.Click
    My.Forms.MainForm2.cmdSave_Click(sender, e)
  End Sub

  ''' <summary>
  ''' Moves focus to the first tool button and then to the help combo box, so choosing help leaves
  ''' the user in the help-topic list.
  ''' </summary>
  Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
    cmdIndividueleMonsters.Focus()
    cboUitlegDiverseTools.Focus()
  End Sub

  Private Sub cmdIndividueleMonsters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIndividueleMonsters.Click
    ' Gate shared by the tool buttons. The licence check runs first and, because AndAlso
    ' short-circuits, CheckActivationState is only called once that check passes. The handlers
    ' pass True as the second argument, whereas SetToolButtonColors and the help texts pass False.
    If SharedState.IsAuthorised(StringDecoder2.DecodeString(490695100), True) AndAlso DrillingHelpers.CheckActivationState() Then
      ' The wait cursor is set before the dialog is constructed, so it shows while the form is
      ' being built; this handler does not set it back itself.
      Cursor.Current = Cursors.WaitCursor
      ' Using disposes the dialog once ShowDialog returns, also when it leaves by an exception, so
      ' each click builds a fresh form.
      Using frm As New SampleEntryForm2
        frm.curProject = curProject
        frm.ShowDialog()
      End Using
    End If
  End Sub

  Private Sub cmd540Asbestinventarisatie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd540Asbestinventarisatie.Click
    If SharedState.IsAuthorised(StringDecryptor.DecodeString(1261223030), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Cursor.Current = Cursors.WaitCursor
      ' The shared tab-change flag is held False while the asbestos dialog is open and set back to
      ' True after it closes; the fast drilling handler uses the same bracket.
      SharedState.blnTabIndexChanged = False
      Using frm As New AsbestosInspectionForm
        frm.curProject = curProject
        frm.ShowDialog()
      End Using
      ' Reached only after the Using block has disposed the dialog.
      SharedState.blnTabIndexChanged = True
    End If
  End Sub

  Private Sub cmd1000Partijkeuringen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1000Partijkeuringen.Click
    If SharedState.IsAuthorised(Global.Resources.StringDecoder3.GetString(1261223028), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Cursor.Current = Cursors.WaitCursor
      Using frm As New frm5
        frm.curProject = curProject
        frm.ShowDialog()
        ' The default cursor is restored inside the Using block, right after the modal dialog
        ' returns and before the form is disposed.
        Cursor.Current = Cursors.Default
      End Using
    End If
  End Sub

  ''' <summary>
  ''' Chooses how drilling entry starts from the highest drilling id in the project. Up to 10 it
  ''' opens DrillingForm directly. From 11 to 15 it asks the user first. Above 15 it shows a message
  ''' and hands over to the fast variant instead.
  ''' </summary>
  Private Sub cmd2000Bodemonderzoek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd2000Bodemonderzoek.Click
    If SharedState.IsAuthorised(Global.Resources.StringDecoder.GetString(1261222915), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Using frm As New DrillingForm
        frm.curProject = curProject
        ' Worked cases: a project whose highest id is 7 opens the form at once. At 12 the middle
        ' branch applies, and the form opens only on a Yes answer. At 20 the message is shown and
        ' cmd2000BodemonderzoekFast_Click is called. Zero or negative values also take the first
        ' branch.
        Dim intMaxDrillingId As Integer = DrillingHelpers.GetMaxDrillingId(curProject)
        If intMaxDrillingId <= 10 Then
          Cursor.Current = Cursors.WaitCursor
          ' intCallingTool is set to 10 in both branches that show DrillingForm, and the fast
          ' handler passes the same value to frm3fast.
          frm.intCallingTool = 10
          frm.ShowDialog()
        ElseIf intMaxDrillingId > 10 And intMaxDrillingId <= 15 Then
          ' CloseMessagePanel receives this form as owner, a message, a second text and the shared
          ' dialog title, and returns the answer as a Double.
          Dim dblAnswer As Double = DrillingHelpers.CloseMessagePanel(Me, Global.Resources.StringDecoder.GetString(1261222914), StringDecoder2.DecodeString(490695103), SharedState.strDialogTitle)
          ' Only an answer of 6, the value of MsgBoxResult.Yes, opens the form; any other answer
          ' ends the handler without showing it. This branch does not switch to the wait cursor.
          If dblAnswer = 6 Then
            frm.intCallingTool = 10
            frm.ShowDialog()
          End If
        ElseIf intMaxDrillingId > 15 Then
          MsgBox(StringDecryptor.DecodeString(1261223025), MsgBoxStyle.Information, SharedState.strDialogTitle)
          ' The fast handler is called while this handler's DrillingForm is still inside its Using
          ' block; on this path that instance is never shown and is disposed when the block ends.
          ' The fast handler runs its own authorisation and activation checks with its own key, so
          ' both checks run again here.
          cmd2000BodemonderzoekFast_Click(sender, e)
        End If
      End Using
      ' Runs after the Using block in every branch, so the cursor is reset even when no form was
      ' shown.
      Cursor.Current = Cursors.Default
    End If
  End Sub

  ''' <summary>
  ''' Also reached from cmd2000Bodemonderzoek_Click, with that button as sender; nothing here reads
  ''' sender or e.
  ''' </summary>
  Private Sub cmd2000BodemonderzoekFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd2000BodemonderzoekFast.Click
    If SharedState.IsAuthorised(Global.Resources.CharTable.Decrypt(1261223017), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Cursor.Current = Cursors.WaitCursor
      SharedState.blnTabIndexChanged = False
      Using frm As New frm3fast
        frm.curProject = curProject
        frm.intCallingTool = 10
        frm.ShowDialog()
      End Using
      ' Restores the flag after the fast drilling dialog closes. When called from
      ' cmd2000Bodemonderzoek_Click, this happens while that handler's DrillingForm is not yet
      ' disposed.
      SharedState.blnTabIndexChanged = True
    End If
  End Sub

  Private Sub cmdWaterbodemprofielen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWaterbodemprofielen.Click
    ' Uses the same key expression as SetToolButtonColors and DisplayInfoWaterbodemprofielen, so
    ' the grey colour and the notice in the help text follow the same licence check.
    If SharedState.IsAuthorised(Global.Resources.StringDecoder2.Decode(1261222916), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Cursor.Current = Cursors.WaitCursor
      Using frm As New WaterBottomProfileForm
        frm.curProject = curProject
        frm.ShowDialog()
        ' The cursor is reset before the Using block disposes the dialog.
        Cursor.Current = Cursors.Default
      End Using
    End If
  End Sub

  Private Sub cmdWaterdoorlaatbaarheidsTests_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWaterdoorlaatbaarheidsTests.Click
    SharedState.IsAuthorised(StringDecoder3.DecodeString(490695082), True)
  End Sub

  Private Sub cmdGrondwerkVolumeMetingen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrondwerkVolumeMetingen.Click
    If SharedState.IsAuthorised(StringDecoder.Decode(490695088), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Cursor.Current = Cursors.WaitCursor
      Using frm As New LevelingVolumeForm
        frm.curProject = curProject
        frm.ShowDialog()
        Cursor.Current = Cursors.Default
      End Using
    End If
  End Sub

  Private Sub cmdWaterpasstaten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWaterpasstaten.Click
    If SharedState.IsAuthorised(StringDecoder2.DecodeString(490695102), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Cursor.Current = Cursors.WaitCursor
      Using frm As New MainForm3
        frm.curProject = curProject
        frm.ShowDialog()
        Cursor.Current = Cursors.Default
      End Using
    End If
  End Sub

  Private Sub cmdHoogteReferentiePunten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHoogteReferentiePunten.Click
    ' Same key expression as the one SetToolButtonColors uses to grey this button.
    If SharedState.IsAuthorised(StringDecryptor.DecodeString(1261223024), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Cursor.Current = Cursors.WaitCursor
      ' frmW01 is shown without a project being assigned to it.
      Using frm As New frmW01
        frm.ShowDialog()
      End Using
      ' Reassigns mnuMain as this form's menu once the dialog has closed, so the form always comes
      ' back with its own menu attached; the GPS handlers below do the same.
      Me.Menu = mnuMain
    End If
  End Sub

  ''' <summary>
  ''' The GPS handlers open their dialogs without switching to the wait cursor.
  ''' </summary>
  Private Sub cmdGpsSeriemetingVariabelePunten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpsSeriemetingVariabelePunten.Click
    If SharedState.IsAuthorised(Global.Resources.StringDecoder3.GetString(1261223031), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Using frm As New GpsMeasurementForm
        frm.curProject = curProject
        frm.ShowDialog()
      End Using
      Me.Menu = mnuMain
    End If
  End Sub

  Private Sub cmdGpsSeriemetingVastePunten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpsSeriemetingVastePunten.Click
    If SharedState.IsAuthorised(Global.Resources.StringDecoder.GetString(1261222925), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Using frm As New GpsSeriesSummaryForm
        frm.curProject = curProject
        frm.ShowDialog()
      End Using
      Me.Menu = mnuMain
    End If
  End Sub

  Private Sub cmdGpsIJklocaties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpsIJklocaties.Click
    If SharedState.IsAuthorised(Global.Resources.CharTable.Decrypt(1261223016), True) AndAlso DrillingHelpers.CheckActivationState() Then
      ' CalibrationForm, like GpsSettingsForm below, is opened without curProject.
      Using frm As New CalibrationForm
        frm.ShowDialog()
      End Using
      Me.Menu = mnuMain
    End If
  End Sub

  Private Sub cmdGpsSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpsSettings.Click
    If SharedState.IsAuthorised(Global.Resources.StringDecoder2.Decode(1261222919), True) AndAlso DrillingHelpers.CheckActivationState() Then
      Using frm As New GpsSettingsForm
        frm.ShowDialog()
      End Using
      Me.Menu = mnuMain
    End If
  End Sub

  ''' <summary>
  ''' Runs once, from MainMenuForm_Load. It only ever sets a button's text colour to light grey and
  ''' never sets it back. The buttons stay enabled, so a greyed tool can still be clicked and then
  ''' goes through the check in its own handler. cmdGpsSettings is not in this list and is never
  ''' greyed.
  ''' </summary>
  Private Sub SetToolButtonColors()
    'Grey out the tools that are not authorised
    If SharedState.IsAuthorised(StringDecoder.Decode(490695116), False) = False Then
      cmdIndividueleMonsters.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(Global.Resources.StringDecoder2.Decode(1261222912), False) = False Then
      cmd540Asbestinventarisatie.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(Global.Resources.StringDecoder.GetString(1261222926), False) = False Then
      cmd1000Partijkeuringen.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(StringDecryptor.DecodeString(1261223037), False) = False Then
      cmd2000Bodemonderzoek.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(StringDecoder.Decode(490695119), False) = False Then
      cmd2000BodemonderzoekFast.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(Global.Resources.StringDecoder2.Decode(1261222916), False) = False Then
      cmdWaterbodemprofielen.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(Global.Resources.StringDecoder.GetString(1261222921), False) = False Then
      cmdWaterdoorlaatbaarheidsTests.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(StringDecryptor.DecodeString(1261223024), False) = False Then
      cmdHoogteReferentiePunten.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(StringDecoder.Decode(490695118), False) = False Then
      cmdWaterpasstaten.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(Global.Resources.StringDecoder2.Decode(1261222915), False) = False Then
      cmdGrondwerkVolumeMetingen.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(Global.Resources.StringDecoder.GetString(1261222920), False) = False Then
      cmdGpsIJklocaties.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(StringDecryptor.DecodeString(1261223036), False) = False Then
      cmdGpsSeriemetingVariabelePunten.ForeColor = Color.LightGray
    End If
    If SharedState.IsAuthorised(StringDecoder.Decode(490695113), False) = False Then
      cmdGpsSeriemetingVastePunten.ForeColor = Color.LightGray
    End If
  End Sub
#End Region

#Region "Combobox"
  ''' <summary>
  ''' Runs on every selection change, including those made by code. SharedState.blnComboBoxChanged
  ''' is False while MainMenuForm_Load fills the list, so those early changes do nothing.
  ''' </summary>
  Private Sub cboUitlegDiverseTools_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUitlegDiverseTools.SelectedIndexChanged
    If SharedState.blnComboBoxChanged Then
      ' Each test calls HelpTopicIndex again, which rebuilds the topic table and maps the selected
      ' caption to its key. The tests are separate If blocks rather than an ElseIf chain, so every
      ' key is compared for each selection. When the text matches no caption, HelpTopicIndex
      ' returns its default string.
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = StringDecryptor.DecodeString(1261223022) Then
        DisplayInfoTool1()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = StringDecoder.Decode(490695091) Then
        DisplayInfoTool2()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = Global.Resources.StringDecoder2.Decode(1261222918) Then
        DisplayInfoTool3()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = Global.Resources.StringDecoder.GetString(1261222924) Then
        DisplayInfoPartijkeuringen()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = StringDecryptor.DecodeString(1261223027) Then
        DisplayInfoWaterbodemprofielen()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = StringDecoder.Decode(490695090) Then
        DisplayInfoWaterdoorlaatbaarheid()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = Global.Resources.StringDecoder2.Decode(1261222913) Then
        DisplayInfoWaterpasstaten()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = Global.Resources.StringDecoder.GetString(1261222927) Then
        DisplayInfoGrondwerkVolumeMetingen()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = StringDecryptor.DecodeString(1261223026) Then
        DisplayInfoGpsSeriemetingVariabelePunten()
      End If
      If HelpTopicIndex(cboUitlegDiverseTools.Text) = StringDecoder.Decode(490695117) Then
        ' DisplayInfoGeneral is the only help text without a licence-dependent part.
        DisplayInfoGeneral()
      End If

      ' Returns the list to its first entry after the help window closes, so the same topic can be
      ' picked again. This assignment raises SelectedIndexChanged again with the first entry's
      ' text, which goes through the same tests.
      cboUitlegDiverseTools.SelectedIndex = 0
    End If
  End Sub

  ''' <summary>
  ''' Loads the combo box with one leading entry followed by the ten captions from row 1 of the
  ''' topic table. Combo index k (1 to 10) therefore shows the caption in column k, and index 0 is
  ''' the extra first entry.
  ''' </summary>
  Private Sub FillComboboxHelpTopics()

    'Fill combobox with help topics (text)
    Dim intCount As Integer

    cboUitlegDiverseTools.Items.Add(Global.Resources.StringDecoder.GetString(1261222923))

    Dim arrHelpTopics(,) As String = FillarrHelpTopics()

    ' UBound(arrHelpTopics, 2) is 10 for the (1, 10) array, and the loop starts at 1 because
    ' column 0 is never filled.
    For intCount = 1 To UBound(arrHelpTopics, 2)
      cboUitlegDiverseTools.Items.Add(arrHelpTopics(1, intCount))
    Next intCount

    'Set start index at 0
    cboUitlegDiverseTools.SelectedIndex = 0

  End Sub

  ''' <summary>
  ''' Builds the help-topic table on every call. For columns 1 to 10, row 0 holds the key that
  ''' cboUitlegDiverseTools_SelectedIndexChanged compares against and row 1 holds the caption shown
  ''' in the combo box; column 0 stays empty. FillComboboxHelpTopics and HelpTopicIndex both rely on
  ''' this layout, so adding a topic means enlarging the second dimension and filling both rows of
  ''' the new column.
  ''' </summary>
  Public Function FillarrHelpTopics() As String(,)

    'Declare variables
    Dim arrHelpTopics(1, 10) As String

    'Populate array
    arrHelpTopics(0, 1) = Global.Resources.StringDecoder2.Decode(1261222914)
    ' Each column pairs a key with its caption, and the column order sets the order of the
    ' captions in the combo box.
    arrHelpTopics(1, 1) = Global.Resources.StringDecoder3.GetString(1261223030)
    arrHelpTopics(0, 2) = StringDecoder.Decode(490695112)
    arrHelpTopics(1, 2) = Global.Resources.CharTable.Decrypt(1261223019)
    arrHelpTopics(0, 3) = StringDecryptor.DecodeString(1261223039)
    arrHelpTopics(1, 3) = StringDecoder3.DecodeString(490695077)
    arrHelpTopics(0, 4) = Global.Resources.StringDecoder.GetString(1261222922)
    arrHelpTopics(1, 4) = StringDecoder2.DecodeString(490695097)
    arrHelpTopics(0, 5) = Global.Resources.StringDecoder2.Decode(1261222925)
    arrHelpTopics(1, 5) = Global.Resources.StringDecoder3.GetString(1261223025)
    arrHelpTopics(0, 6) = StringDecoder.Decode(490695090)
    arrHelpTopics(1, 6) = Global.Resources.CharTable.Decrypt(1261223018)
    arrHelpTopics(0, 7) = StringDecryptor.DecodeString(1261223038)
    arrHelpTopics(1, 7) = StringDecoder3.DecodeString(490695076)
    arrHelpTopics(0, 8) = Global.Resources.StringDecoder.GetString(1261222927)
    arrHelpTopics(1, 8) = StringDecoder2.DecodeString(490695074)
    arrHelpTopics(0, 9) = StringDecoder3.DecodeString(490695079)
    arrHelpTopics(1, 9) = Global.Resources.CharTable.Decrypt(1261223029)
    arrHelpTopics(0, 10) = Global.Resources.StringDecoder3.GetString(1261223024)
    arrHelpTopics(1, 10) = StringDecoder2.DecodeString(490695096)

    Return arrHelpTopics

  End Function

  ''' <summary>
  ''' Maps a caption back to its key by a linear search over row 1 of a freshly built table,
  ''' returning the row 0 value of the first column whose caption equals strHelpTopic. When nothing
  ''' matches, the value set before the loop is returned unchanged. If two columns shared a caption,
  ''' the lower column would win.
  ''' </summary>
  Public Function HelpTopicIndex(ByVal strHelpTopic As String) As String

    'Declare variables
    Dim strGevondenIndex As String
    Dim intCount As Integer
    Dim arrHelpTopics(,) As String

    ' Default result, returned when the loop finds no matching caption.
    strGevondenIndex = Global.Resources.StringDecoder3.GetString(1261222982)

    'Fill array
    arrHelpTopics = FillarrHelpTopics()

    'Loop through complete array to find proper help topic
    For intCount = 1 To UBound(arrHelpTopics, 2)
      If arrHelpTopics(1, intCount) = strHelpTopic Then
        strGevondenIndex = arrHelpTopics(0, intCount)
        Exit For
      End If
    Next intCount

    Return strGevondenIndex
  End Function

  ''' <summary>
  ''' Builds one tool's help text and shows it in frm0Info. When the tool's licence check fails,
  ''' DrillingHelpers.GetLabelText() and a further fragment are inserted right after the opening
  ''' fragment; the remaining fragments are appended in a fixed order. The other DisplayInfo
  ''' routines follow this shape, each with its own fragments and window title.
  ''' </summary>
  Private Sub DisplayInfoTool2()

    Dim strVerderInfo As String

    strVerderInfo = Global.Resources.StringDecoder.GetString(1261222976)
    ' Passes False as the second argument, as SetToolButtonColors does, unlike the button
    ' handlers, which pass True.
    If SharedState.IsAuthorised(StringDecryptor.DecodeString(1261223033), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & Global.Resources.CharTable.Decrypt(1261223028)
    End If
    strVerderInfo &= StringDecoder2.DecodeString(490695099)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223031)
    strVerderInfo &= StringDecoder2.DecodeString(490695098)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223030)
    strVerderInfo &= StringDecoder2.DecodeString(490695093)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223025)
    strVerderInfo &= StringDecoder2.DecodeString(490695092)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223024)
    strVerderInfo &= StringDecoder2.DecodeString(490695095)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223027)
    strVerderInfo &= StringDecoder2.DecodeString(490695094)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223026)
    strVerderInfo &= StringDecoder2.DecodeString(490695089)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223037)
    strVerderInfo &= StringDecoder2.DecodeString(490695088)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223036)
    strVerderInfo &= StringDecoder2.DecodeString(490695091)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223039)
    strVerderInfo &= StringDecoder2.DecodeString(490695090)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223038)
    strVerderInfo &= StringDecoder2.DecodeString(490695117)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223033)
    strVerderInfo &= StringDecoder2.DecodeString(490695116)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223032)
    strVerderInfo &= StringDecoder2.DecodeString(490695119)

    ' The wait cursor covers construction of frm0Info and is reset only after the modal window has
    ' been closed.
    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = StringDecoder.Decode(490695115)
        .strInfoText = strVerderInfo
        ' All three properties are assigned before ShowDialog is called.
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' Same structure as DisplayInfoTool2, with its own fragments; the licence-dependent insertion
  ''' again sits between the first fragment and the rest.
  ''' </summary>
  Private Sub DisplayInfoTool3()

    Dim strVerderInfo As String

    strVerderInfo = Global.Resources.CharTable.Decrypt(1261222980)
    If SharedState.IsAuthorised(Global.Resources.StringDecoder3.GetString(1261223027), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & Global.Resources.StringDecoder2.Decode(1261222924)
    End If
    strVerderInfo &= StringDecryptor.DecodeString(1261223032)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222927)
    strVerderInfo &= StringDecryptor.DecodeString(1261223035)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222926)
    strVerderInfo &= StringDecryptor.DecodeString(1261223034)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222921)
    strVerderInfo &= StringDecryptor.DecodeString(1261222917)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222920)
    strVerderInfo &= StringDecryptor.DecodeString(1261222916)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222923)
    strVerderInfo &= StringDecryptor.DecodeString(1261222919)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222922)
    strVerderInfo &= StringDecryptor.DecodeString(1261222918)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222927)
    strVerderInfo &= StringDecryptor.DecodeString(1261222913)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222933)
    strVerderInfo &= StringDecryptor.DecodeString(1261222912)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222932)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = Global.Resources.CharTable.Decrypt(1261223035)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' Short text: an opening fragment, the optional licence part, then three fixed fragments. The
  ''' key checked here is the same expression SetToolButtonColors uses for cmd1000Partijkeuringen,
  ''' so the notice and the grey colour agree.
  ''' </summary>
  Private Sub DisplayInfoPartijkeuringen()

    Dim strVerderInfo As String

    strVerderInfo = Global.Resources.StringDecoder2.Decode(1261222983)
    If SharedState.IsAuthorised(Global.Resources.StringDecoder.GetString(1261222926), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & StringDecoder3.DecodeString(490695078)
    End If
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223026)
    strVerderInfo &= StringDecoder3.DecodeString(490695073)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223037)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = StringDecryptor.DecodeString(1261222915)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' Same four-fragment shape as DisplayInfoPartijkeuringen, with its own key, fragments and title.
  ''' </summary>
  Private Sub DisplayInfoTool1()

    Dim strVerderInfo As String

    strVerderInfo = StringDecoder3.DecodeString(490695052)
    If SharedState.IsAuthorised(Global.Resources.CharTable.Decrypt(1261223034), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & StringDecoder.Decode(490695114)
    End If
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222933)
    strVerderInfo &= StringDecoder.Decode(490695109)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222932)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = Global.Resources.StringDecoder3.GetString(1261223036)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' The key checked here is the same expression as in cmdWaterbodemprofielen_Click and
  ''' SetToolButtonColors. Several fragment calls repeat within the chain, so the order of the
  ''' appends determines the final text.
  ''' </summary>
  Private Sub DisplayInfoWaterbodemprofielen()

    Dim strVerderInfo As String

    strVerderInfo = StringDecoder.Decode(490695054)
    If SharedState.IsAuthorised(Global.Resources.StringDecoder2.Decode(1261222916), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & StringDecoder2.DecodeString(490695118)
    End If
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222917)
    strVerderInfo &= StringDecoder2.DecodeString(490695117)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222916)
    strVerderInfo &= StringDecoder2.DecodeString(490695113)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222919)
    strVerderInfo &= StringDecoder2.DecodeString(490695112)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222918)
    strVerderInfo &= StringDecoder2.DecodeString(490695115)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222913)
    strVerderInfo &= StringDecoder2.DecodeString(490695114)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222912)
    strVerderInfo &= StringDecoder2.DecodeString(490695109)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222915)
    strVerderInfo &= StringDecoder2.DecodeString(490695117)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222914)
    strVerderInfo &= StringDecoder2.DecodeString(490695108)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223031)
    strVerderInfo &= StringDecoder2.DecodeString(490695111)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222925)
    strVerderInfo &= StringDecoder2.DecodeString(490695110)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222924)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = Global.Resources.StringDecoder.GetString(1261222935)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' Checked with the same key expression that cmdWaterdoorlaatbaarheidsTests_Click passes, and
  ''' built from four fixed fragments around the optional licence part.
  ''' </summary>
  Private Sub DisplayInfoWaterdoorlaatbaarheid()

    Dim strVerderInfo As String

    strVerderInfo = StringDecoder2.DecodeString(490695055)
    If SharedState.IsAuthorised(StringDecoder3.DecodeString(490695082), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & StringDecryptor.DecodeString(1261222914)
    End If
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222935)
    strVerderInfo &= StringDecryptor.DecodeString(1261222925)
    strVerderInfo &= Global.Resources.StringDecoder2.Decode(1261222934)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = Global.Resources.CharTable.Decrypt(1261222927)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' Uses the same key expression that SetToolButtonColors uses to grey cmdWaterpasstaten, so a
  ''' greyed button and the inserted notice go together.
  ''' </summary>
  Private Sub DisplayInfoWaterpasstaten()

    Dim strVerderInfo As String

    strVerderInfo = StringDecryptor.DecodeString(1261222979)
    If SharedState.IsAuthorised(StringDecoder.Decode(490695118), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & Global.Resources.StringDecoder3.GetString(1261223039)
    End If
    strVerderInfo &= StringDecoder3.DecodeString(490695072)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223038)
    strVerderInfo &= StringDecoder3.DecodeString(490695075)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223033)
    strVerderInfo &= StringDecoder3.DecodeString(490695074)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223032)
    strVerderInfo &= StringDecoder3.DecodeString(490695101)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223035)
    strVerderInfo &= StringDecoder3.DecodeString(490695100)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223034)
    strVerderInfo &= StringDecoder3.DecodeString(490695103)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222917)
    strVerderInfo &= StringDecoder3.DecodeString(490695102)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222916)
    strVerderInfo &= StringDecoder3.DecodeString(490695097)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222919)
    strVerderInfo &= StringDecoder3.DecodeString(490695096)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222918)
    strVerderInfo &= StringDecoder3.DecodeString(490695099)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261223038)
    strVerderInfo &= StringDecoder3.DecodeString(490695098)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222913)
    strVerderInfo &= StringDecoder3.DecodeString(490695093)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222912)
    strVerderInfo &= StringDecoder3.DecodeString(490695092)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222915)
    strVerderInfo &= StringDecoder3.DecodeString(490695095)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222914)
    strVerderInfo &= StringDecoder3.DecodeString(490695094)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222925)
    strVerderInfo &= StringDecoder3.DecodeString(490695089)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222924)
    strVerderInfo &= StringDecoder3.DecodeString(490695088)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222927)
    strVerderInfo &= StringDecoder3.DecodeString(490695073)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222926)
    strVerderInfo &= StringDecoder3.DecodeString(490695091)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222921)
    strVerderInfo &= StringDecoder3.DecodeString(490695090)
    strVerderInfo &= Global.Resources.StringDecoder3.GetString(1261222920)
    strVerderInfo &= StringDecoder3.DecodeString(490695117)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = Global.Resources.StringDecoder2.Decode(1261222929)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' Longest of the help texts; the optional licence part is again placed directly after the
  ''' opening fragment, before the fixed chain.
  ''' </summary>
  Private Sub DisplayInfoGrondwerkVolumeMetingen()

    Dim strVerderInfo As String

    strVerderInfo = Global.Resources.StringDecoder3.GetString(1261222982)
    If SharedState.IsAuthorised(StringDecoder2.DecodeString(490695105), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & Global.Resources.StringDecoder.GetString(1261222934)
    End If
    strVerderInfo &= StringDecoder.Decode(490695108)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222929)
    strVerderInfo &= StringDecoder.Decode(490695111)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222928)
    strVerderInfo &= StringDecoder.Decode(490695110)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222931)
    strVerderInfo &= StringDecoder.Decode(490695105)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222930)
    strVerderInfo &= StringDecoder.Decode(490695109)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222941)
    strVerderInfo &= StringDecoder.Decode(490695104)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222940)
    strVerderInfo &= StringDecoder.Decode(490695107)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222943)
    strVerderInfo &= StringDecoder.Decode(490695106)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222942)
    strVerderInfo &= StringDecoder.Decode(490695133)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222937)
    strVerderInfo &= StringDecoder.Decode(490695132)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222936)
    strVerderInfo &= StringDecoder.Decode(490695135)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222939)
    strVerderInfo &= StringDecoder.Decode(490695134)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222938)
    strVerderInfo &= StringDecoder.Decode(490695129)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222949)
    strVerderInfo &= StringDecoder.Decode(490695128)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222929)
    strVerderInfo &= StringDecoder.Decode(490695131)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222948)
    strVerderInfo &= StringDecoder.Decode(490695130)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222951)
    strVerderInfo &= StringDecoder.Decode(490695125)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = StringDecoder3.DecodeString(490695116)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' Starts with the same opening fragment and the same inserted fragment as DisplayInfoTool2. The
  ''' key matches the one SetToolButtonColors uses for cmdGpsSeriemetingVariabelePunten.
  ''' </summary>
  Private Sub DisplayInfoGpsSeriemetingVariabelePunten()

    Dim strVerderInfo As String

    strVerderInfo = Global.Resources.StringDecoder.GetString(1261222976)
    If SharedState.IsAuthorised(StringDecryptor.DecodeString(1261223036), False) = False Then
      strVerderInfo = strVerderInfo & DrillingHelpers.GetLabelText() & Global.Resources.CharTable.Decrypt(1261223028)
    End If
    strVerderInfo &= StringDecoder2.DecodeString(490695104)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222926)
    strVerderInfo &= StringDecoder2.DecodeString(490695107)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223031)
    strVerderInfo &= StringDecoder2.DecodeString(490695106)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222921)
    strVerderInfo &= StringDecoder2.DecodeString(490695117)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222916)
    strVerderInfo &= StringDecoder2.DecodeString(490695133)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222920)
    strVerderInfo &= StringDecoder2.DecodeString(490695132)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222923)
    strVerderInfo &= StringDecoder2.DecodeString(490695135)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222922)
    strVerderInfo &= StringDecoder2.DecodeString(490695134)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222933)
    strVerderInfo &= StringDecoder2.DecodeString(490695129)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222932)
    strVerderInfo &= StringDecoder2.DecodeString(490695128)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222935)
    strVerderInfo &= StringDecoder2.DecodeString(490695131)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223031)
    strVerderInfo &= StringDecoder2.DecodeString(490695130)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222934)
    strVerderInfo &= StringDecoder2.DecodeString(490695125)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222929)
    strVerderInfo &= StringDecoder2.DecodeString(490695124)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222928)
    strVerderInfo &= StringDecoder2.DecodeString(490695117)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222931)
    strVerderInfo &= StringDecoder2.DecodeString(490695127)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222930)
    strVerderInfo &= StringDecoder2.DecodeString(490695117)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261223033)
    strVerderInfo &= StringDecoder2.DecodeString(490695126)
    strVerderInfo &= Global.Resources.CharTable.Decrypt(1261222941)
    strVerderInfo &= StringDecoder2.DecodeString(490695116)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = StringDecoder.Decode(490695124)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub

  ''' <summary>
  ''' No licence check is made, so this text reads the same whatever is authorised.
  ''' </summary>
  Private Sub DisplayInfoGeneral()

    Dim strVerderInfo As String

    strVerderInfo = Global.Resources.CharTable.Decrypt(1261222980)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222950)
    strVerderInfo &= StringDecoder.Decode(490695127)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222929)
    strVerderInfo &= StringDecoder.Decode(490695126)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222945)
    strVerderInfo &= StringDecoder.Decode(490695109)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222944)
    strVerderInfo &= StringDecoder.Decode(490695121)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222947)
    strVerderInfo &= StringDecoder.Decode(490695120)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222946)
    strVerderInfo &= StringDecoder.Decode(490695123)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222929)
    strVerderInfo &= StringDecoder.Decode(490695122)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222957)
    strVerderInfo &= StringDecoder.Decode(490695149)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222956)
    strVerderInfo &= StringDecoder.Decode(490695148)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222929)
    strVerderInfo &= StringDecoder.Decode(490695151)
    strVerderInfo &= Global.Resources.StringDecoder.GetString(1261222959)
    strVerderInfo &= StringDecoder.Decode(490695150)

    Cursor.Current = Cursors.WaitCursor
    Using frmInfo As New frm0Info
      With frmInfo
        .Text = StringDecoder3.DecodeString(490695119)
        .strInfoText = strVerderInfo
        .blnAutoscroll = True

        .ShowDialog()
        Cursor.Current = Cursors.Default
      End With
    End Using

  End Sub
#End Region

#Region "Form"
  ''' <summary>
  ''' Acts only on the four arrow keys; every other key passes through untouched. A new Navigate is
  ''' created for each key press and asked to move within pnlAchtergrond. Its Boolean result becomes
  ''' e.Handled, so when it returns False the key is left for default processing.
  ''' </summary>
  Private Sub MainMenuForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    Dim navigation As Navigate

    'Pick the initial set of keys to capture
    If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
      'Create instance of Navigate class
      navigation = New Navigate

      Select Case e.KeyCode
        Case Keys.Up
          e.Handled = navigation.Up(Me.pnlAchtergrond)

        Case Keys.Down
          e.Handled = navigation.Down(Me.pnlAchtergrond)

        Case Keys.Right
          e.Handled = navigation.Right(Me.pnlAchtergrond)

        Case Keys.Left
          e.Handled = navigation.Left(Me.pnlAchtergrond)

      End Select
    End If
  End Sub

  ''' <summary>
  ''' Order matters here. The flag is cleared before FillComboboxHelpTopics, whose SelectedIndex = 0
  ''' raises SelectedIndexChanged, so no help window opens at startup. SetToolButtonColors runs only
  ''' here, so the colours reflect the licence state at load time.
  ''' </summary>
  Private Sub MainMenuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    SharedState.blnComboBoxChanged = False

    SetToolButtonColors()

    FillComboboxHelpTopics()

    ' From here on, selections in the combo box open help texts.
    SharedState.blnComboBoxChanged = True
  End Sub

#End Region

End Class
End Namespace

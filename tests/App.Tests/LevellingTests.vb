Imports System.Reflection
Imports System.Threading
Imports [Shared]
Imports EvraNo

''' <summary>
''' Levelling (issue 5): the levelling editor (MainForm3), its height reference points (frmW01)
''' and the drawing of a level list (frmDraw). The editor's Load stops at its first
''' ParseLabCode (hidden start value and separator), so its calculations are run the way its
''' handlers run them, on a level list it selects with its own SelectLevelList.
''' </summary>
Public Class LevellingTests

    ''' <summary>A project as MainForm2 holds one; the message panel closed as Start leaves it.</summary>
    Private Shared Function NewProject() As B2B6DataProject
        SharedState.MessagePanel.Visible = False
        SharedState.MessagePanel.Dispose()
        SharedState.strReferentieNiveau = ""
        Dim project As New B2B6DataProject With {.ID = 1, .ProjectNumber = "P1"}
        SharedState.myB2B6Data.AddProject(project, False)
        Return project
    End Function

    Private Shared Function Reading(ByVal id As Integer, ByVal staff As String, ByVal upper As String, ByVal lower As String) As B2B6DataProjectLevelListIndividualMeasuring
        Return New B2B6DataProjectLevelListIndividualMeasuring With {.ID = id, .Staff = staff, .UpperThread = upper, .LowerThread = lower, .PositionName = "P" & id}
    End Function

    Private Shared Function AddPoint(ByVal id As Integer, ByVal height As String) As B2B6DataHeightReferencePoint
        Dim point As New B2B6DataHeightReferencePoint With {.ReferencePointId = id, .ReferencePointName = "Punt " & id, .FixedPointHeight = height}
        SharedState.myB2B6Data.AddHeightReferencePoint(point, False)
        Return point
    End Function

    Private Shared Function Member(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim method = target.GetType().GetMethod(name, flags)
        If method Is Nothing Then Return target.GetType().GetField(name, flags).GetValue(target)
        Try
            Return method.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' The editor on curProject with list listId chosen by its own SelectLevelList and the
    ''' reference point found as HandleReferencePointLoad finds it: the two steps of Load that the
    ''' hidden texts keep it from reaching.
    ''' </summary>
    Private Shared Function OpenEditor(ByVal project As B2B6DataProject, ByVal listId As Integer, ByVal pointId As Integer) As MainForm3
        Dim form As New MainForm3
        form.curProject = project
        Member(form, "SelectLevelList", listId)
        GetType(MainForm3).GetField("_heightReferencePoint", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, DrillingHelpers.FindHeightReferencePoint(pointId, SharedState.myB2B6Data))
        Return form
    End Function

    ''' <summary>
    ''' Puts text in a box of frmW01 while another window has the focus. Its height boxes run the
    ''' digit filter on the focused control, and that filter starts from a hidden text: on a
    ''' focused height box it keeps rewriting the box, on another focused box it rewrites that box.
    ''' </summary>
    Private Shared Sub Enter(ByVal box As TextBox, ByVal text As String)
        If DrillingHelpers.FindFocusedChild(box.Parent) IsNot Nothing Then
            Dim other As New Form With {.ShowInTaskbar = False}
            other.Show()
            other.Activate()
            TestHost.Pump(50)
        End If
        box.Text = text
    End Sub

    Private Shared Function Points() As String
        Return String.Join(";", SharedState.myB2B6Data.HeightReferencePoints.Select(Function(p) p.ReferencePointId & "=" & p.ReferencePointName & "/" & p.FixedPointHeight & "/" & p.ReferenceSurface))
    End Function

#Region "Editor"
    ''' <summary>
    ''' Jobs 1, 2, 4 and 6 begin with the editor's Load, opened as MainMenuForm opens it (curProject)
    ''' or as BatchMeasurementForm does (tool 5, the batch, the list it just made). Load makes the
    ''' first level list and reference point where there are none, lists the points, and then stops
    ''' at its first ParseLabCode: the combo text "1" + hidden separator + name is appended to a
    ''' hidden start value and CInt fails on it, so the lists are never bound or selected.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub OpeningTheEditor_StopsAtTheReferencePointCode(ByVal fromBatch As Boolean)
        TestHost.Run(Sub()
                         Dim project = NewProject()
                         Dim editor As New MainForm3
                         editor.curProject = project
                         If fromBatch Then
                             AddPoint(1, "5.25")
                             Dim batch As New B2B6DataProjectSIKB1000Batch With {.ID = 1, .BatchName = "Partij A"}
                             project.AddSIKB1000Batch(batch, False)
                             editor.intCallingTool = 5
                             editor.curPartijkeuring = batch
                             editor.intcboWaterpasStaatIndex = DrillingHelpers.EnsureLevelList("Partij A_1", project)
                             editor.blnWaterpasStaatNaamIsValidated = False
                         Else
                             TestHost.Answer(DialogResult.OK)
                         End If
                         Dim failure As Exception = Nothing
                         Dim onFailure As ThreadExceptionEventHandler = Sub(o, ev) failure = If(failure, ev.Exception)
                         AddHandler Application.ThreadException, onFailure
                         Try
                             editor.Show()
                             TestHost.Pump(100)
                         Finally
                             RemoveHandler Application.ThreadException, onFailure
                         End Try

                         ' Overflow for the digits of a hidden default name, a cast failure for a plain one.
                         Assert.True(TypeOf failure Is OverflowException OrElse TypeOf failure Is InvalidCastException, failure.ToString())
                         Assert.Contains("ParseLabCode", failure.StackTrace)
                         Assert.Contains("HandleReferencePointLoad", failure.StackTrace)
                         Assert.Single(project.LevelLists)
                         Assert.Single(SharedState.myB2B6Data.HeightReferencePoints)
                         Assert.Equal(1, SharedState.myB2B6Data.HeightReferencePoints(0).ReferencePointId)
                         Assert.Equal(1, editor.StaatComboBox.Items.Count)
                         Assert.Null(editor.ItemSelector.DataSource)
                         If fromBatch Then
                             Assert.Equal(editor.intcboWaterpasStaatIndex, project.LevelLists(0).ID)
                             Assert.StartsWith("Partij A_1", project.LevelLists(0).LevelListName)
                             Assert.Empty(TestHost.Dialogs)
                         Else
                             ' The first list and point made by Load, after telling there were no points.
                             Assert.Equal(1, project.LevelLists(0).ID)
                             Assert.Equal([Shared].StringDecoder3.DecodeString(490695365), TestHost.Dialogs.Single().Split(New String() {": "}, 2, StringSplitOptions.None)(1))
                         End If
                     End Sub)
    End Sub

    ''' <summary>
    ''' Jobs 1 and 6, closing the editor as Load left it: no reading box holds the "-" of a
    ''' half-filled reading, so the field check lets the close go on past the name and levelling
    ''' checks to storing the list, which stops at the same reference point code as Load.
    ''' </summary>
    <Fact>
    Public Sub ClosingTheEditor_PassesTheFieldCheckAndStopsAtTheReferencePointCode()
        TestHost.Run(Sub()
                         Dim project = NewProject()
                         AddPoint(1, "5.25")
                         Dim editor As New MainForm3
                         editor.curProject = project
                         Dim failures As New List(Of Exception)
                         Dim onFailure As ThreadExceptionEventHandler = Sub(o, ev) failures.Add(ev.Exception)
                         AddHandler Application.ThreadException, onFailure
                         Try
                             editor.Show()
                             TestHost.Pump(100)
                             editor.Close()
                             TestHost.Pump(100)
                         Finally
                             RemoveHandler Application.ThreadException, onFailure
                         End Try

                         Assert.Empty(TestHost.Dialogs)
                         Assert.Equal(2, failures.Count)
                         Assert.Contains("HandleReferencePointLoad", failures(0).StackTrace)
                         Assert.IsType(Of InvalidCastException)(failures(1))
                         Assert.Contains("ParseLabCode", failures(1).StackTrace)
                         Assert.Contains("SaveLevelListChanges", failures(1).StackTrace)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 4, distances: each reading's distance is (upper thread - lower thread) / 10, kept from
    ''' slot 1 on in list order, and the total distance is their sum.
    ''' </summary>
    <Fact>
    Public Sub Distances_ComeFromTheThreads()
        TestHost.Run(Sub()
                         Dim project = NewProject()
                         Dim list As New B2B6DataProjectLevelList With {.ID = 3, .LevelListName = "L3"}
                         project.AddLevelList(list, False)
                         list.AddIndividualMeasuring(Reading(1, "", "1650", "1350"), False)
                         list.AddIndividualMeasuring(Reading(2, "", "1500", "1500"), False)
                         list.AddIndividualMeasuring(Reading(3, "", "1234", "1000"), False)
                         Dim editor = OpenEditor(project, 3, 1)

                         Assert.Equal(53.4, CDbl(Member(editor, "GetTotalDistance")), 6)
                         Dim distances = CType(Member(editor, "_computedValues"), Double())
                         Assert.Equal(4, distances.Length)
                         Assert.Equal(30.0, distances(1), 6)
                         Assert.Equal(0.0, distances(2), 6)
                         Assert.Equal(23.4, distances(3), 6)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 4, misclosure and report: without a closing reading the misclosure is the -99999
    ''' marker, which is never within tolerance, and the level report gives only its short message.
    ''' Once the last reading is the closing sight (its hidden staff value), the report is built and
    ''' shown in frm0Info with the tolerance verdict; with the placeholders the corrected distance
    ''' sums no reading (its labels are hidden texts), so the allowed misclosure is 0 and the verdict
    ''' is "outside".
    ''' </summary>
    <Fact>
    Public Sub Misclosure_DecidesBetweenShortMessageAndReport()
        TestHost.Run(Sub()
                         Dim project = NewProject()
                         Dim list As New B2B6DataProjectLevelList With {.ID = 3, .LevelListName = "L3"}
                         project.AddLevelList(list, False)
                         list.AddIndividualMeasuring(Reading(1, "", "1650", "1350"), False)
                         list.AddIndividualMeasuring(Reading(2, "", "1500", "1300"), False)
                         Dim editor = OpenEditor(project, 3, 0)
                         Dim shown As New List(Of Form)
                         TestHost.Answer(Sub(f)
                                             shown.Add(f)
                                             f.DialogResult = DialogResult.OK
                                         End Sub)

                         Assert.Equal(-99999.0, CDbl(Member(editor, "GetHeightMisclosure")))
                         Assert.False(CBool(Member(editor, "IsMisclosureWithinTolerance")))
                         editor.HelpMenuItem.PerformClick()
                         Assert.False(TypeOf shown.Single() Is frm0Info)
                         Assert.EndsWith(Global.Resources.CharTable.Decrypt(1261222980) & Global.Resources.CharTable.Decrypt(1261223768), TestHost.Dialogs.Single())

                         list.AddIndividualMeasuring(Reading(3, Global.Resources.StringDecoder3.GetString(1261223779), "1400", "1200"), False)
                         Dim report As String = Nothing
                         TestHost.Answer(Sub(f)
                                             shown.Add(f)
                                             report = DirectCast(f, frm0Info).strInfoText
                                             f.Close()
                                         End Sub)
                         editor.HelpMenuItem.PerformClick()
                         Assert.Equal(Global.Resources.StringDecoder3.GetString(1261223773), shown.Last().Text)
                         Assert.NotEqual(-99999.0, CDbl(Member(editor, "GetHeightMisclosure")))
                         Assert.Equal(0.0, CDbl(Member(editor, "GetAllowedMisclosure")))
                         Assert.EndsWith(Global.Resources.CharTable.Decrypt(1261223781), report)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 4, heights: the first reading's height is built from the reference point's height
    ''' text, split at a hidden separator. With the placeholders no separator is found, the pieces
    ''' are joined around the hidden start values and CDbl rejects the text, so the level report
    ''' stops there.
    ''' </summary>
    <Fact>
    Public Sub Heights_StopAtTheReferenceHeightText()
        TestHost.Run(Sub()
                         Dim project = NewProject()
                         AddPoint(1, "5.25")
                         Dim list As New B2B6DataProjectLevelList With {.ID = 3, .LevelListName = "L3", .HeightReferencePointID = "1"}
                         project.AddLevelList(list, False)
                         list.AddIndividualMeasuring(Reading(1, "", "1650", "1350"), False)
                         Dim editor = OpenEditor(project, 3, 1)

                         Dim failure = Assert.Throws(Of InvalidCastException)(Sub() editor.HelpMenuItem.PerformClick())
                         Assert.Contains("5.25", failure.Message)
                         Assert.Contains("CalculateHeights", failure.StackTrace)
                     End Sub)
    End Sub
#End Region

#Region "Reference points"
    ''' <summary>
    ''' Job 3, add and sign: frmW01 as MainMenuForm opens it makes "Referentiepunt 1" in a file
    ''' without points. New writes the shown point (height "-12.5" from the sign button and both
    ''' height boxes, level NAP) and adds "Referentiepunt 2" with the next ID, shown at once. The
    ''' change is confirmed on the panel: the usage list starts with a hidden text, so it is never
    ''' empty and every change asks.
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_NewWritesTheShownPointAndAddsTheNext()
        TestHost.Run(Sub()
                         NewProject()
                         Dim form As New frmW01
                         form.Show()
                         Assert.Equal("1=Referentiepunt 1//", Points())
                         Enter(form.txtHoogteReferentiePunt, "12")
                         Enter(form.txtHoogteReferentiePuntDec, "5")
                         form.cmdHoogteVastPuntPlusMin.PerformClick()
                         form.cboReferentieNiveau.SelectedItem = "NAP"
                         TestHost.AnswerPanel(6)
                         form.cmdNieuwReferentiePunt.PerformClick()

                         Assert.Equal("1=Referentiepunt 1/-12.5/NAP;2=Referentiepunt 2//", Points())
                         Assert.Equal("2", form.cboHoogteReferentiePuntID.Text)
                         Assert.Equal("Referentiepunt 2", form.txtNaam.Text)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The reference points (frmW01) after the groundwater readings' smell box has left the shared
    ''' SIP flag set: the keyboard they open stays open.
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_KeyboardStaysOpenAfterTheSmellBox()
        TestHost.Run(Sub()
                         NewProject()
                         TestHost.TapTheSmellBox()
                         Dim form As New frmW01
                         form.Show()
                         form.LocalSip.Enabled = True
                         Assert.True(My.Forms.MainForm.SIP.Enabled)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3, copy: the copy gets the next ID, the same height and level, and the first free name:
    ''' " - kopie", then " - kopie (2)". The height boxes are typed again each time the form shows a
    ''' stored height, which it splits at a hidden separator. A description is typed as well: an
    ''' empty description box (a copy of a point without one) makes the next check stop in
    ''' IsBracketedText, whose test for an empty text is a hidden text.
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_CopyTakesTheFirstFreeName()
        TestHost.Run(Sub()
                         NewProject()
                         Dim form As New frmW01
                         form.Show()
                         Dim typeHeight = Sub()
                                              Enter(form.txtHoogteReferentiePunt, "12")
                                              Enter(form.txtHoogteReferentiePuntDec, "5")
                                              form.cboReferentieNiveau.Text = "NAP"
                                              form.txtBeschrijvingVastPunt.Text = "Paal"
                                          End Sub
                         typeHeight()
                         TestHost.AnswerPanel(6)
                         form.cmdKopieerDitHoogteReferentiePunt.PerformClick()
                         Assert.Equal("2", form.cboHoogteReferentiePuntID.Text)
                         Assert.Equal("Referentiepunt 1 - kopie", form.txtNaam.Text)

                         typeHeight()
                         form.cboHoogteReferentiePuntID.SelectedIndex = 0
                         Assert.Equal("Referentiepunt 1", form.txtNaam.Text)
                         typeHeight()
                         form.cmdKopieerDitHoogteReferentiePunt.PerformClick()

                         Assert.Equal("1=Referentiepunt 1/12.5/NAP;2=Referentiepunt 1 - kopie/12.5/NAP;3=Referentiepunt 1 - kopie (2)/12.5/NAP", Points())
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3, delete and links: a point a level list uses is not deleted, and the message and the
    ''' links item name that list. The usage label starts with a hidden text, so with the
    ''' placeholders an unused point is refused the same way and nothing is ever deleted.
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_DeleteIsRefusedNamingTheListThatUsesIt()
        TestHost.Run(Sub()
                         Dim project = NewProject()
                         AddPoint(1, "")
                         AddPoint(2, "")
                         project.AddLevelList(New B2B6DataProjectLevelList With {.ID = 3, .LevelListName = "Sloot noord", .HeightReferencePointID = "2"}, False)
                         Dim form As New frmW01
                         form.IntIDHoogteReferentiePunt = 2
                         form.Show()
                         Assert.Equal("Punt 2", form.txtNaam.Text)
                         TestHost.Answer(DialogResult.OK)
                         form.cmdVerwijderDitHoogteReferentiePunt.PerformClick()
                         TestHost.Answer(DialogResult.OK)
                         form.cmdKoppelingenMetDitHoogteReferentiePunt.PerformClick()
                         Assert.Contains("niet worden verwijderd", TestHost.Dialogs(0))
                         Assert.Contains("P1", TestHost.Dialogs(0))
                         Assert.Contains("Sloot noord", TestHost.Dialogs(0))
                         Assert.Contains("gekoppeld aan", TestHost.Dialogs(1))
                         Assert.Contains("Sloot noord", TestHost.Dialogs(1))

                         Dim unused As New frmW01
                         unused.IntIDHoogteReferentiePunt = 1
                         unused.Show()
                         TestHost.Answer(DialogResult.OK)
                         unused.cmdVerwijderDitHoogteReferentiePunt.PerformClick()
                         Assert.Contains("niet worden verwijderd", TestHost.Dialogs(2))
                         Assert.DoesNotContain("Sloot noord", TestHost.Dialogs(2))
                         Assert.Equal(2, SharedState.myB2B6Data.HeightReferencePoints.Length)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3, own level, save and choice for a level list: the editor passes the point's ID in and
    ''' reads it back after closing. "Anders..." swaps in the text box; the typed level goes into the
    ''' list and becomes the remembered level. The save item writes the point and hands on to
    ''' MainForm2's save (which stops at its hidden folder, see the data tests); closing writes the
    ''' point again and returns its ID.
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_OwnLevelIsSavedAndTheChosenIdReturned()
        TestHost.Run(Sub()
                         NewProject()
                         AddPoint(1, "")
                         AddPoint(2, "")
                         Dim form As New frmW01
                         form.IntIDHoogteReferentiePunt = 2
                         form.Show()
                         form.cboReferentieNiveau.SelectedItem = "Anders..."
                         Assert.True(form.txtReferentieNiveau.Visible)
                         Assert.True(form.txtReferentieNiveau.Focused)
                         form.txtReferentieNiveau.Text = "Peilmerk"
                         form.txtNaam.Focus()
                         Assert.Equal("Peilmerk", form.cboReferentieNiveau.Text)
                         Enter(form.txtHoogteReferentiePunt, "3")
                         Enter(form.txtHoogteReferentiePuntDec, "4")
                         TestHost.AnswerPanel(6)
                         TestHost.Answer(DialogResult.OK)
                         form.cmdBestandOpslaan.PerformClick()
                         Assert.Equal("1=Punt 1//;2=Punt 2/3.4/Peilmerk", Points())
                         Assert.Contains(StringDecoder2.DecodeString(490695368), TestHost.Dialogs.Single())

                         form.IntIDHoogteReferentiePunt = 0
                         form.Close()
                         Assert.True(form.IsDisposed)
                         Assert.Equal(2, form.IntIDHoogteReferentiePunt)
                         Assert.Equal("Peilmerk", SharedState.strReferentieNiveau)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3, save with no description: the box shows the placeholder "(...)", and the save item
    ''' stores an empty description, not the placeholder.
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_SaveKeepsAnEmptyDescriptionEmpty()
        TestHost.Run(Sub()
                         NewProject()
                         Dim point = AddPoint(1, "")
                         Dim form As New frmW01
                         form.Show()
                         Assert.Equal("(...)", form.txtBeschrijvingVastPunt.Text)
                         form.cboReferentieNiveau.SelectedItem = "NAP"
                         Enter(form.txtHoogteReferentiePunt, "3")
                         Enter(form.txtHoogteReferentiePuntDec, "4")
                         TestHost.AnswerPanel(6)
                         TestHost.Answer(DialogResult.OK)
                         form.cmdBestandOpslaan.PerformClick()
                         Assert.Equal("1=Punt 1/3.4/NAP", Points())
                         Assert.Equal("", If(point.Description, ""))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3, choosing another point while the shown one has no description: the point left keeps
    ''' an empty description, not the placeholder "(...)".
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_ChoosingAnotherKeepsAnEmptyDescriptionEmpty()
        TestHost.Run(Sub()
                         NewProject()
                         Dim point = AddPoint(1, "")
                         AddPoint(2, "")
                         Dim form As New frmW01
                         form.Show()
                         form.cboReferentieNiveau.SelectedItem = "NAP"
                         Enter(form.txtHoogteReferentiePunt, "3")
                         Enter(form.txtHoogteReferentiePuntDec, "4")
                         TestHost.AnswerPanel(6)
                         form.cboHoogteReferentiePuntID.SelectedIndex = 1
                         Assert.Equal("Punt 2", form.txtNaam.Text)
                         Assert.Equal("1=Punt 1/3.4/NAP;2=Punt 2//", Points())
                         Assert.Equal("", If(point.Description, ""))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3, a refused switch on a point opened by its ID: the form opened for point 2 with its
    ''' name cleared refuses the choice of point 1 and goes back to point 2, the point it shows.
    ''' </summary>
    <Fact>
    Public Sub ReferencePoint_RefusedSwitchGoesBackToTheOpenedPoint()
        TestHost.Run(Sub()
                         NewProject()
                         AddPoint(1, "")
                         AddPoint(2, "")
                         Dim form As New frmW01
                         form.IntIDHoogteReferentiePunt = 2
                         form.Show()
                         form.txtNaam.Text = ""
                         TestHost.Answer(DialogResult.OK)
                         form.cboHoogteReferentiePuntID.SelectedIndex = 0
                         Assert.Contains("naam", TestHost.Dialogs.Single())
                         Assert.Equal("2", form.cboHoogteReferentiePuntID.Text)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub
#End Region

#Region "Drawing"
    ''' <summary>
    ''' Job 5: the drawing opened as the editor's drawing item opens it. The type text the editor
    ''' passes and the one the drawing compares are different hidden texts, so with the
    ''' placeholders nothing is drawn. Given the level-list type the drawing itself names, each
    ''' reading becomes one sight line (end point in rows 0-1, begin point in rows 2-3, the ID, the
    ''' position name and the staff's tag), scaled into the drawing square.
    ''' </summary>
    <Fact>
    Public Sub Drawing_ShowsOneSightLinePerReading()
        TestHost.Run(Sub()
                         Dim project = NewProject()
                         Dim list As New B2B6DataProjectLevelList With {.ID = 3, .LevelListName = "L3"}
                         project.AddLevelList(list, False)
                         list.AddIndividualMeasuring(Reading(1, Global.Resources.StringDecoder.GetString(1261223555), "1650", "1350"), False)
                         list.AddIndividualMeasuring(Reading(2, StringDecoder2.DecodeString(490695466), "1500", "1300"), False)
                         Dim coords(,) As Double = Nothing
                         Dim output(,) As String = Nothing
                         For Each drawingType In {Global.Resources.StringDecoder.GetString(1261223697), StringDecryptor.DecodeString(1261223655)}
                             Using drawing As New frmDraw
                                 drawing.strTekeningType = drawingType
                                 drawing.curProject = project
                                 drawing.curWaterpasstaat = list
                                 TestHost.Answer(Sub(f)
                                                     f.Refresh()
                                                     coords = CType(Member(f, "arrCoords"), Double(,))
                                                     output = CType(Member(f, "arrOutput"), String(,))
                                                     f.Close()
                                                 End Sub)
                                 drawing.ShowDialog()
                             End Using
                             If drawingType = Global.Resources.StringDecoder.GetString(1261223697) Then Assert.Null(coords)
                         Next

                         Assert.Equal(3, coords.GetUpperBound(0))
                         Assert.Equal(1, coords.GetUpperBound(1))
                         Dim square As Integer = Math.Min(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height) - 40
                         For column = 0 To 1
                             Assert.InRange(coords(0, column), 10.0, square + 10.0)
                             Assert.InRange(coords(1, column), 10.0, square + 10.0)
                         Next
                         Assert.Equal({"1", "P1", StringDecoder3.DecodeString(490695490)}, {output(0, 0), output(1, 0), output(2, 0)})
                         Assert.Equal({"2", "P2", StringDecoder3.DecodeString(490695517)}, {output(0, 1), output(1, 1), output(2, 1)})
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub
#End Region

End Class

Imports Microsoft.Win32
Imports [Shared]
Imports EvraNo

''' <summary>
''' Samplers and project information (issue 10): adding, editing, deleting and choosing samplers
''' from the work screen's sampler menu, and editing the project information.
''' </summary>
Public Class SamplerTests

    ''' <summary>
    ''' Fills rows 1.. of the sampler table with the given names; company "Co " + name and a
    ''' parameter string of its own per row.
    ''' </summary>
    Private Shared Sub SetSamplers(ByVal ParamArray names() As String)
        For i As Integer = 0 To names.Length - 1
            SharedState.strMonsternemersArray(i + 1, 1) = names(i)
            SharedState.strMonsternemersArray(i + 1, 2) = "Co " & names(i)
            SharedState.strMonsternemersArray(i + 1, 3) = New String("N"c, i) & "J" & New String("N"c, 26 - i)
        Next
    End Sub

    ''' <summary>A fresh work screen as My.Forms.MainForm2, the one the sampler forms update.</summary>
    Private Shared Function FreshMainForm2() As MainForm2
        My.Forms.MainForm2 = Nothing
        Return My.Forms.MainForm2
    End Function

    ''' <summary>
    ''' A value as SaveMonsterDataToRegistry writes it: its key and value names are hidden texts,
    ''' read here through the same decoder calls.
    ''' </summary>
    Private Shared Function Written(ByVal valueName As String) As Object
        Using key = Registry.LocalMachine.OpenSubKey([Shared].StringDecoder.Decode(490695417) & "\" & Global.Resources.StringDecoder3.GetString(1261223799))
            Return key.GetValue(valueName)
        End Using
    End Function

    Private Shared Function Unique(ByVal prefix As String) As String
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>
    ''' Job 1: MainForm2's "add sampler" item opens EntryForm; closing it with a name, a company
    ''' and two ticked parameters stores them in row 1 (earlier samplers move down), writes them to
    ''' the registry, opens the selection screen and shows the new sampler on the work screen.
    ''' </summary>
    <Fact>
    Public Sub AddSampler_StoresRowOneAndWritesRegistry()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         SetSamplers("Oud")
                         Dim name = Unique("Jansen")
                         Dim selectionShown As Boolean
                         TestHost.Answer(Sub(f)
                                             Dim entry = DirectCast(f, EntryForm)
                                             entry.txtNaam.Text = name
                                             entry.txtBedrijf.Text = "Bodemlab"
                                             entry.chkPos1.Checked = True
                                             entry.chkPos3.Checked = True
                                             entry.Close()
                                         End Sub)
                         TestHost.Answer(Sub(f)
                                             selectionShown = TypeOf f Is MonsterNameForm
                                             f.Close()
                                         End Sub)

                         main.AddSamplerMenuItem.PerformClick()

                         Dim params = "JNJ" & New String("N"c, 24)
                         Assert.Equal(name, SharedState.strMonsternemersArray(1, 1))
                         Assert.Equal("Bodemlab", SharedState.strMonsternemersArray(1, 2))
                         Assert.Equal(params, SharedState.strMonsternemersArray(1, 3))
                         Assert.Equal("Oud", SharedState.strMonsternemersArray(2, 1))
                         Assert.True(selectionShown)
                         Assert.Equal(name, main.SecondLabel.Text)
                         ' Row 1 as written for the next start.
                         Assert.Equal(name, Written(Global.Resources.StringDecoder3.GetString(1261223798)))
                         Assert.Equal("Bodemlab", Written(Global.Resources.StringDecoder2.Decode(1261223880)))
                         Assert.Equal(params, Written([Shared].StringDecoder2.DecodeString(490695354)))
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' EntryForm's CheckForm: a name or company left at the text ClearForm put there gives its own
    ''' warning, keeps the form open and stores nothing; cancel closes without storing and skips
    ''' the selection screen.
    ''' </summary>
    <Theory>
    <InlineData("None", "Bodemlab", "Vul de naam van de monsternemer in")>
    <InlineData("Jansen", "Invullen", "Vul het bedrijf van de monsternemer in")>
    Public Sub AddSampler_UnfilledFieldIsRefused(ByVal name As String, ByVal company As String, ByVal warning As String)
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         SetSamplers("Oud")
                         Dim stayedOpen As Boolean
                         TestHost.Answer(Sub(f)
                                             Dim entry = DirectCast(f, EntryForm)
                                             entry.txtNaam.Text = name
                                             entry.txtBedrijf.Text = company
                                             ' Posted, so the warning box comes after this answer has returned.
                                             entry.BeginInvoke(New Action(Sub()
                                                                              entry.Close()
                                                                              stayedOpen = entry.Visible
                                                                              entry.cmdCancel.PerformClick()
                                                                          End Sub))
                                         End Sub)
                         TestHost.Answer(DialogResult.OK)

                         main.AddSamplerMenuItem.PerformClick()

                         Assert.True(stayedOpen)
                         Assert.Contains(TestHost.Dialogs, Function(d) d.EndsWith(": " & warning))
                         Assert.Equal(2, TestHost.Dialogs.Count)   ' the entry form and one warning: no selection screen
                         Assert.Equal("Oud", SharedState.strMonsternemersArray(1, 1))
                         Assert.Null(SharedState.strMonsternemersArray(2, 1))
                         Assert.False(SharedState.blnCloseCallingForm)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' EntryForm as the gate CheckActivationState puts before each tool: while row 1 holds the
    ''' gate's "no sampler" marker (a hidden text, read through the same decoder call), the entry
    ''' form opens, and the sampler entered there is stored before the tool may open.
    ''' </summary>
    <Fact>
    Public Sub ActivationGate_AsksForSamplerFirst()
        TestHost.Run(Sub()
                         FreshMainForm2()
                         SharedState.strMonsternemersArray(1, 1) = [Shared].StringDecoder3.DecodeString(490695052)
                         Dim name = Unique("Jansen")
                         TestHost.Answer(Sub(f)
                                             Dim entry = DirectCast(f, EntryForm)
                                             entry.txtNaam.Text = name
                                             entry.txtBedrijf.Text = "Bodemlab"
                                             entry.Close()
                                         End Sub)

                         Assert.True(DrillingHelpers.CheckActivationState())

                         Assert.Equal(1, TestHost.Dialogs.Count)
                         Assert.Equal(name, SharedState.strMonsternemersArray(1, 1))
                         Assert.Equal("Bodemlab", SharedState.strMonsternemersArray(1, 2))
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2 (edit): MainForm2's "edit samplers" item opens SmartFieldForm; picking the second
    ''' sampler shows its company and parameters, and closing after an edit stores the company and
    ''' the 27-letter J/N string in that sampler's row and writes it to the registry.
    ''' </summary>
    <Fact>
    Public Sub EditSampler_StoresCompanyAndParameters()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         Dim second = Unique("Pietersen")
                         SetSamplers("Jansen", second, "Klaassen")
                         Dim shownCompany As String = Nothing
                         Dim shownSecondBox As Boolean
                         TestHost.Answer(Sub(f)
                                             Dim edit = DirectCast(f, SmartFieldForm)
                                             edit.NameComboBox.SelectedIndex = 1
                                             shownCompany = edit.CompanyTextBox.Text
                                             shownSecondBox = edit.Position2CheckBox.Checked
                                             edit.CompanyTextBox.Text = "Nieuw bedrijf"
                                             edit.Position2CheckBox.Checked = False
                                             edit.Position5CheckBox.Checked = True
                                             edit.Close()
                                         End Sub)

                         main.EditSamplersMenuItem.PerformClick()

                         Dim params = "NNNNJ" & New String("N"c, 22)
                         Assert.Equal("Co " & second, shownCompany)
                         Assert.True(shownSecondBox)
                         Assert.Equal(second, SharedState.strMonsternemersArray(2, 1))
                         Assert.Equal("Nieuw bedrijf", SharedState.strMonsternemersArray(2, 2))
                         Assert.Equal(params, SharedState.strMonsternemersArray(2, 3))
                         Assert.Equal("Co Jansen", SharedState.strMonsternemersArray(1, 2))
                         Assert.Equal(second, Written([Shared].StringDecoder3.DecodeString(490695397)))
                         Assert.Equal("Nieuw bedrijf", Written(Global.Resources.StringDecoder3.GetString(1261223793)))
                         Assert.Equal(params, Written([Shared].StringDecoder3.DecodeString(490695396)))
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2 (edit), a name typed that is not stored: closing leaves every stored sampler as it
    ''' was and still closes the form.
    ''' </summary>
    <Fact>
    Public Sub EditSampler_ClosingWithATypedNewNameKeepsTheStoredSamplers()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         SetSamplers("Jansen", "Pietersen")
                         Dim closed As Boolean
                         TestHost.Answer(Sub(f)
                                             Dim edit = DirectCast(f, SmartFieldForm)
                                             edit.NameComboBox.Text = "De Vries"
                                             edit.CompanyTextBox.Text = "Bodemlab"
                                             edit.Close()
                                             closed = Not edit.Visible
                                         End Sub)

                         main.EditSamplersMenuItem.PerformClick()

                         Assert.True(closed)
                         Assert.Equal("Jansen", SharedState.strMonsternemersArray(1, 1))
                         Assert.Equal("Co Jansen", SharedState.strMonsternemersArray(1, 2))
                         Assert.Equal("Pietersen", SharedState.strMonsternemersArray(2, 1))
                         Assert.Null(SharedState.strMonsternemersArray(3, 1))
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2 (delete) and its compaction of slots 1-10: the chosen sampler is removed, the later
    ''' ones move up one slot, the freed last slot is empty, and the form shows slot 1 again.
    ''' </summary>
    <Theory>
    <InlineData(3, 1)>
    <InlineData(10, 10)>
    Public Sub DeleteSampler_CompactsSlots(ByVal count As Integer, ByVal deleted As Integer)
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         Dim names = Enumerable.Range(1, count).Select(Function(i) "S" & i).ToArray()
                         SetSamplers(names)
                         Dim shownAfter As String = Nothing
                         TestHost.Answer(Sub(f)
                                             Dim edit = DirectCast(f, SmartFieldForm)
                                             edit.NameComboBox.SelectedIndex = deleted - 1
                                             edit.DeleteMonsterMenuItem.PerformClick()
                                             shownAfter = edit.NameComboBox.Text
                                             edit.Close()
                                         End Sub)

                         main.EditSamplersMenuItem.PerformClick()

                         Dim left = names.Where(Function(n, i) i <> deleted - 1).ToList()
                         For slot As Integer = 1 To 10
                             If slot <= left.Count Then
                                 Assert.Equal(left(slot - 1), SharedState.strMonsternemersArray(slot, 1))
                                 Assert.Equal("Co " & left(slot - 1), SharedState.strMonsternemersArray(slot, 2))
                             Else
                                 Assert.Null(SharedState.strMonsternemersArray(slot, 1))
                             End If
                         Next
                         Assert.Equal(left(0), shownAfter)
                         Assert.Equal(left(0), Written(Global.Resources.StringDecoder3.GetString(1261223798)))
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2 (delete) with a name typed that is not stored: nothing is deleted.
    ''' </summary>
    <Fact>
    Public Sub DeleteSampler_OfATypedNameThatIsNotStoredDeletesNothing()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         SetSamplers("S1", "S2", "S3")
                         TestHost.Answer(Sub(f)
                                             Dim edit = DirectCast(f, SmartFieldForm)
                                             edit.NameComboBox.Text = "Onbekend"
                                             edit.DeleteMonsterMenuItem.PerformClick()
                                             edit.NameComboBox.SelectedIndex = 0
                                             edit.Close()
                                         End Sub)

                         main.EditSamplersMenuItem.PerformClick()

                         For slot As Integer = 1 To 3
                             Assert.Equal("S" & slot, SharedState.strMonsternemersArray(slot, 1))
                             Assert.Equal("Co S" & slot, SharedState.strMonsternemersArray(slot, 2))
                         Next
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 3: MainForm2's "choose samplers" item opens MonsterNameForm; choosing the third sampler
    ''' as the first and another as the second puts them in rows 1 and 2, saves, and the work
    ''' screen shows sampler 1.
    ''' </summary>
    <Fact>
    Public Sub ChooseSamplers_MovesChoiceToRowsOneAndTwo()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         Dim third = Unique("Klaassen")
                         SetSamplers("Jansen", "Pietersen", third)
                         TestHost.Answer(Sub(f)
                                             Dim choose = DirectCast(f, MonsterNameForm)
                                             choose.FirstNameComboBox.SelectedItem = third
                                             choose.SecondNameComboBox.SelectedItem = "Pietersen"
                                             choose.Close()
                                         End Sub)

                         main.ChooseSamplersMenuItem.PerformClick()

                         Assert.Equal(third, SharedState.strMonsternemersArray(1, 1))
                         Assert.Equal("Co " & third, SharedState.strMonsternemersArray(1, 2))
                         Assert.Equal("Pietersen", SharedState.strMonsternemersArray(2, 1))
                         Assert.Equal("Ja", SharedState.strMonsternemersArray(11, 1))
                         Assert.Equal(third, main.SecondLabel.Text)
                         Assert.Equal(third, Written(Global.Resources.StringDecoder3.GetString(1261223798)))
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The work screen shows both samplers when the choice is made from MainForm's sampler menu:
    ''' MonsterNameForm puts sampler 1 and, with a second sampler chosen, sampler 2 on MainForm2.
    ''' </summary>
    <Fact>
    Public Sub ChooseSamplers_FromStartScreenShowsBothOnWorkScreen()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         SetSamplers("Jansen", "Pietersen", "Klaassen")
                         TestHost.Answer(Sub(f)
                                             Dim choose = DirectCast(f, MonsterNameForm)
                                             choose.SecondNameComboBox.SelectedItem = "Klaassen"
                                             choose.Close()
                                         End Sub)

                         My.Forms.MainForm.cmdGebruikersSelecteren.PerformClick()

                         Assert.Equal("Jansen", main.SecondLabel.Text)
                         Assert.Equal("Klaassen", main.FirstLabel.Text)
                         Assert.Equal("Klaassen", SharedState.strMonsternemersArray(2, 1))
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' From the start screen's sampler menu: a second sampler chosen earlier is shown again when
    ''' the choice is reopened, and choosing "Geen" then takes it off the work screen.
    ''' </summary>
    <Fact>
    Public Sub ChooseSamplers_NoSecondSamplerTakesItOffTheWorkScreen()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         SetSamplers("Jansen", "Pietersen", "Klaassen")
                         Dim shownSecond As String = Nothing
                         TestHost.Answer(Sub(f)
                                             Dim choose = DirectCast(f, MonsterNameForm)
                                             choose.SecondNameComboBox.SelectedItem = "Klaassen"
                                             choose.Close()
                                         End Sub)
                         My.Forms.MainForm.cmdGebruikersSelecteren.PerformClick()
                         Assert.Equal("Klaassen", main.FirstLabel.Text)
                         TestHost.Answer(Sub(f)
                                             Dim choose = DirectCast(f, MonsterNameForm)
                                             shownSecond = choose.SecondNameComboBox.Text
                                             choose.SecondNameComboBox.SelectedItem = "Geen"
                                             choose.Close()
                                         End Sub)
                         My.Forms.MainForm.cmdGebruikersSelecteren.PerformClick()
                         Assert.Equal("Klaassen", shownSecond)
                         Assert.Equal("", main.FirstLabel.Text)
                         Assert.Equal("Jansen", main.SecondLabel.Text)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 4: MainForm2's "project information" item opens SmartFieldForm2 on the current project;
    ''' what is typed in each field is stored in the project and shown on the work screen.
    ''' </summary>
    <Fact>
    Public Sub EditProjectInformation_StoresEachField()
        TestHost.Run(Sub()
                         Dim main = FreshMainForm2()
                         Dim project As New B2B6DataProject
                         project.ProjectNumber = "P-1"
                         project.SecurityLevel = "ABC"
                         SharedState.myB2B6Data.AddProject(project, False)
                         main.curProject = project
                         Dim shownNumber As String = Nothing
                         TestHost.Answer(Sub(f)
                                             Dim info = DirectCast(f, SmartFieldForm2)
                                             shownNumber = info.txtProjectNummer.Text
                                             info.txtProjectNummer.Text = "P-2024-17"
                                             info.SecondaryComboBox.Text = "Vooronderzoek"
                                             info.PrimaryComboBox.Text = "Archeologie"
                                             info.txtVeldwerkbureau.Text = "Veldwerk Oost"
                                             info.txtOpdrachtgever.Text = "Gemeente X"
                                             info.txtContactpersoon.Text = "De Vries"
                                             info.txtProjectleider.Text = "Bakker"
                                             info.txtPLMobiel.Text = "0612345678"
                                             info.txtLocatieNaam.Text = "Marktplein"
                                             info.cboVeiligheidsniveau.Text = "CRM"
                                             info.Close()
                                         End Sub)

                         main.EditProjectMenuItem.PerformClick()

                         Assert.Equal("P-1", shownNumber)
                         Assert.Equal("P-2024-17", project.ProjectNumber)
                         Assert.Equal("Vooronderzoek", project.ResearchType)
                         Assert.Equal("Archeologie", project.Phase)
                         Assert.Equal("Veldwerk Oost", project.FieldWorkOffice)
                         Assert.Equal("Gemeente X", project.SponsorCompany)
                         Assert.Equal("De Vries", project.SponsorContactPerson)
                         Assert.Equal("Bakker", project.ProjectLeader)
                         Assert.Equal("0612345678", project.ProjectLeaderMobileNumber)
                         Assert.Equal("Marktplein", project.LocationName)
                         Assert.Equal("CRM", project.SecurityLevel)
                         Assert.True(SharedState.blnCurrentDataChanged)
                         Assert.Equal("P-2024-17", main.ProjectNumberLabel.Text)
                         Assert.Equal("Veldwerk Oost", main.FieldWorkOfficeLabel.Text)
                         Assert.Equal(0, TestHost.Unexpected)
                     End Sub)
    End Sub

End Class

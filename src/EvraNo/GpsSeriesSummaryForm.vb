Imports [Shared]

Namespace EvraNo
''' <summary>
''' Drives one calibration series for the project in curProject, in two modes. In selection mode the
''' user picks a kind of location and moves rows from the all-locations list into the selected list,
''' which is framed by a Start row and an Eind row for the chosen calibration point. In measuring
''' mode the user measures each row in order. After the last row, the start and end fields are
''' checked and copied onto every item in between. Each row's state is held in its text: " ]" means
''' not measured, "X]" means measured and "V]" means validated.
''' </summary>
Public Class GpsSeriesSummaryForm

    ''' <summary>
    ''' Public so the opening form can hand in the project to work on. Until then it is an empty
    ''' project. Every lookup, fill and save in this form reads or writes the objects inside it.
    ''' </summary>
    Public curProject As New B2B6DataProject

    Public intMeetitemIndex As Integer = 0

    ''' <summary>
    ''' The calibration point currently chosen. The load handler, the calibration combo and the
    ''' all-locations handler replace it. The correction display and the deviation check read its
    ''' real coordinates.
    ''' </summary>
    Private aNewCalibrationPoint As New B2B6DataGPSCalibrationPoint
    ''' <summary>
    ''' The moments when the Start and Eind rows were measured. Opslaan_Validatie_Metingen copies
    ''' them onto every item in the series.
    ''' </summary>
    Private dtStartTime As Date
    Private dtEndTime As Date
    ''' <summary>
    ''' Coordinates are kept as text, as ParseCoordinateText returns them, despite the prefix. They
    ''' are set only when the Start or Eind row is measured, and CalculateDistance and the save step
    ''' read them as text.
    ''' </summary>
    Private dblStartLatitude As String
    Private dblStartLongitude As String
    Private dblEndLatitude As String
    Private dblEndLongitude As String

    Public Sub New()
        MyBase.New()

        'Deze aanroep is vereist door de Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closing is cancelled only when the selected list has rows and the unfinished-series question
    ''' is answered so that the check returns False. An empty selected list always closes.
    ''' </summary>
    Private Sub GpsSeriesSummaryForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If SelectedLocationsListBox.Items.Count > 0 Then
            If Not controleren_Of_Alle_CalibratiePunten_zijn_Gevalideerd() Then
                e.Cancel = True
            End If
        End If

        ' Most handlers end by assigning MainMenu1 again, so the form keeps its main menu after
        ' every action.
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub GpsSeriesSummaryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' These flags live in SharedState and gate the list and combo handlers. They stay False
        ' while the lists are filled in code, so filling does not trigger a reselection or refill.
        SharedState.blnComboBoxChanged = False
        SharedState.blnListBoxChanged = False

        ' Hooks the focus handler onto the panel controls and menus before anything else, so a
        ' message panel that is still open keeps the focus from the start.
        AttachGotFocusHandlers()

        Lege_Comboboxen_en_lijsten_maken()

        ' With no calibration points at all, a placeholder point with id 1 is added to the shared
        ' data. This gives the calibration combo at least one entry to select.
        If SharedState.myB2B6Data.GPSCalibrationPoints Is Nothing Then
            MsgBox("Er zijn nog geen vaste punten (ijklocaties) aanwezig.", MsgBoxStyle.Information, SharedState.strDialogTitle)
            Me.aNewCalibrationPoint.CalibrationPointId = 1
            Me.aNewCalibrationPoint.CalibrationPointName = "Dit moet het vaste punt zijn"

            SharedState.myB2B6Data.AddGpsCalibrationPoint(aNewCalibrationPoint, False)
        End If

        ' Fill_Combo_IjKLocatie selects entry 0. The calibration-combo handler is not gated by a
        ' flag, so it already sets aNewCalibrationPoint here.
        Fill_Combo_IjKLocatie()

        ' Setting the kind combo's index fires its handler, but blnComboBoxChanged is still False,
        ' so the list is filled explicitly two lines below.
        Fill_Combo_Classificatie()

        ' Resolves the chosen point again from the combo text, so the field does not depend on
        ' whether the selection event fired.
        Me.aNewCalibrationPoint = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseLabCode(Me.IjkLocationComboBox.Text), SharedState.myB2B6Data)

        Fill_Listbox_Calibratie_punten_Todo()

        ' Switched on only after all combos and lists are filled, so from now on only user actions
        ' reach the handlers.
        SharedState.blnListBoxChanged = True
        SharedState.blnComboBoxChanged = True

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Changing the kind of location empties the selected list, because its rows belong to the
    ''' previous kind. It then refills the all-locations list for the new kind.
    ''' </summary>
    Private Sub MeetitemComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeetitemComboBox.SelectedIndexChanged
        If SharedState.blnComboBoxChanged Then
            SharedState.blnListBoxChanged = False
            Me.SelectedLocationsListBox.Items.Clear()

            Fill_Listbox_Calibratie_punten_Todo()
            Toon_Pijlen()
            SharedState.blnListBoxChanged = True
        End If

        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub IjkLocationComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IjkLocationComboBox.SelectedIndexChanged
        ' ParseLabCode takes the id from the "id - name" text that Fill_Combo_IjKLocatie builds.
        Me.aNewCalibrationPoint = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseLabCode(Me.IjkLocationComboBox.Text), SharedState.myB2B6Data)
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' When the user picks a row that is already measured, the calibration combo follows that row's
    ''' stored calibration point, so a later correction uses the same point.
    ''' </summary>
    Private Sub AllLocationsListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllLocationsListBox.SelectedIndexChanged
        If SharedState.blnListBoxChanged Then
            ' Reads the last two characters of the row. Only rows ending in "X]" have a stored
            ' calibration point to follow.
            If Mid(Me.AllLocationsListBox.SelectedItem.ToString(), Len(Me.AllLocationsListBox.SelectedItem.ToString()) - 1, 2) = "X]" Then

                ' The kind indices 0, 1 and 2 match the order in which Fill_Combo_Classificatie
                ' adds the entries. Each branch looks the item up by the id parsed from the row.
                If Me.MeetitemComboBox.SelectedIndex = 0 Then
                    Dim aSample As B2B6DataProjectIndividualSample = GetIndividualSampleById(DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.SelectedItem.ToString()), curProject)
                    Me.aNewCalibrationPoint = DrillingHelpers.FindCalibrationPoint(CInt(aSample.GPSCalibrationPointID), SharedState.myB2B6Data)
                    For i As Integer = 0 To Me.IjkLocationComboBox.Items.Count - 1
                        ' Matches on the id text because GPSCalibrationPointID is stored as a
                        ' string.
                        If CStr(DrillingHelpers.ParseLabCode(Me.IjkLocationComboBox.Items(i).ToString())) = aSample.GPSCalibrationPointID Then
                            Me.IjkLocationComboBox.SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If

                If Me.MeetitemComboBox.SelectedIndex = 1 Then
                    Dim aDrilling As B2B6DataProjectSIKB2000Drilling = GetDrillingById(DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.SelectedItem.ToString()), curProject)
                    Me.aNewCalibrationPoint = DrillingHelpers.FindCalibrationPoint(CInt(aDrilling.GPSCalibrationPointID), SharedState.myB2B6Data)
                    For i As Integer = 0 To Me.IjkLocationComboBox.Items.Count - 1
                        If CStr(DrillingHelpers.ParseLabCode(Me.IjkLocationComboBox.Items(i).ToString())) = aDrilling.GPSCalibrationPointID Then
                            Me.IjkLocationComboBox.SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If

                ' A profile has two rows, one per bank. GetCodeType on the row text decides
                ' whether the bank 1 or the bank 2 calibration id applies.
                If Me.MeetitemComboBox.SelectedIndex = 2 Then
                    Dim aProfile As B2B6DataProjectWaterBottomTraverseProfile = GetProfileById(DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.SelectedItem.ToString()), curProject)
                    If DrillingHelpers.GetCodeType(Me.AllLocationsListBox.Text) = 1 Then
                        Me.aNewCalibrationPoint = DrillingHelpers.FindCalibrationPoint(CInt(aProfile.Bank1GPSCalibrationPointID), SharedState.myB2B6Data)
                        For i As Integer = 0 To Me.IjkLocationComboBox.Items.Count - 1
                            If CStr(DrillingHelpers.ParseLabCode(Me.IjkLocationComboBox.Items(i).ToString())) = aProfile.Bank1GPSCalibrationPointID Then
                                Me.IjkLocationComboBox.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    End If

                    If DrillingHelpers.GetCodeType(Me.AllLocationsListBox.Text) = 2 Then
                        Me.aNewCalibrationPoint = DrillingHelpers.FindCalibrationPoint(CInt(aProfile.Bank2GPSCalibrationPointID), SharedState.myB2B6Data)
                        For i As Integer = 0 To Me.IjkLocationComboBox.Items.Count - 1
                            If CStr(DrillingHelpers.ParseLabCode(Me.IjkLocationComboBox.Items(i).ToString())) = aProfile.Bank2GPSCalibrationPointID Then
                                Me.IjkLocationComboBox.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    End If
                End If

            End If
        End If

        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub SelectedLocationsListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedLocationsListBox.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Moves every location into the selected list at once. The flag is lowered first so that
    ''' refilling and clearing in code do not run the all-locations handler.
    ''' </summary>
    Private Sub DownDownPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownDownPictureBox.Click
        SharedState.blnListBoxChanged = False
        ' Refills from the project first, so rows moved earlier are back before everything is
        ' copied across.
        Fill_Listbox_Calibratie_punten_Todo()
        Me.SelectedLocationsListBox.Items.Clear()

        For i As Integer = 0 To Me.AllLocationsListBox.Items.Count - 1
            Me.SelectedLocationsListBox.Items.Add(Me.AllLocationsListBox.Items(i))
        Next

        ' Removes the " [@name@]" calibration tag before the markers are reset, so the character
        ' tested in the next loop is the status character.
        Strip_IJkpunt_Tekst()

        For i As Integer = 0 To Me.SelectedLocationsListBox.Items.Count - 1
            ' Checks the character before the final "]". For example, "A [X]" becomes "A [ ]", so
            ' every location must be measured again in this series.
            If Mid(Me.SelectedLocationsListBox.Items(i).ToString(), Len(Me.SelectedLocationsListBox.Items(i).ToString()) - 1, 1) = "X" Then
                Me.SelectedLocationsListBox.Items(i) = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), 1, Len(Me.SelectedLocationsListBox.Items(i).ToString()) - 2) & " ]"
            End If
        Next

        ' Start and Eind are added only after all rows are in place, so they stay first and last.
        Voeg_Start_En_Eind_Toe()
        Me.AllLocationsListBox.Items.Clear()
        ' Hidden because the all-locations list is now empty and there is nothing to correct.
        Me.CorrectedButton.Visible = False
        SharedState.blnListBoxChanged = True
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub DownPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownPictureBox.Click
        SharedState.blnListBoxChanged = False

        If Me.AllLocationsListBox.SelectedIndex > -1 Then
            ' Start and Eind are taken off first so the new row is appended before they are put
            ' back. This keeps Eind last.
            Verwijder_Start_En_Eind()

            ' Replaces the last two characters with " ]", so the row always enters the selected
            ' list as not measured.
            Dim strRegel As String = Mid(Me.AllLocationsListBox.SelectedItem.ToString(), 1, Len(Me.AllLocationsListBox.SelectedItem.ToString()) - 2) & " ]"
            Me.SelectedLocationsListBox.Items.Add(strRegel)
            Strip_IJkpunt_Tekst()
            Me.AllLocationsListBox.Items.Remove(Me.AllLocationsListBox.SelectedItem)
            Voeg_Start_En_Eind_Toe()

            ' The correction button appears again only while rows remain to pick from.
            If Me.AllLocationsListBox.Items.Count > 0 Then
                Me.CorrectedButton.Visible = True
            End If
        Else
            MsgBox("Selecteer eerst een regel in de lijst met alle locaties.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If

        SharedState.blnListBoxChanged = True
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Moves one row back. The all-locations list is rebuilt from the project and then pruned of
    ''' everything still selected.
    ''' </summary>
    Private Sub UpPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpPictureBox.Click
        SharedState.blnListBoxChanged = False

        If Me.SelectedLocationsListBox.SelectedIndex > -1 Then
            ' The Start and Eind rows frame the series and are managed only by the add and remove
            ' helpers, so the user cannot take them out.
            If DrillingHelpers.NormalizeLabName(Me.SelectedLocationsListBox.SelectedItem.ToString()) <> "Start" And DrillingHelpers.NormalizeLabName(Me.SelectedLocationsListBox.SelectedItem.ToString()) <> "Eind" Then
                Verwijder_Start_En_Eind()
                ' Rebuilds the full list from the project data. The loop below then removes the
                ' rows that are still selected, so the removed row reappears with fresh text.
                Fill_Listbox_Calibratie_punten_Todo()

                Me.SelectedLocationsListBox.Items.Remove(Me.SelectedLocationsListBox.SelectedItem)

                If Me.SelectedLocationsListBox.Items.Count > 0 Then
                    For i As Integer = 0 To Me.SelectedLocationsListBox.Items.Count - 1
                        For j As Integer = 0 To Me.AllLocationsListBox.Items.Count - 1
                            ' Rows are matched by their parsed id, and for profiles by their bank,
                            ' not by full text, because selected rows have lost their calibration
                            ' tag and may carry a different marker.
                            If DrillingHelpers.ParseLabCode(Me.SelectedLocationsListBox.Items(i).ToString()) = DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.Items(j).ToString()) And (Me.MeetitemComboBox.SelectedIndex <> 2 OrElse DrillingHelpers.GetCodeType(Me.SelectedLocationsListBox.Items(i).ToString()) = DrillingHelpers.GetCodeType(Me.AllLocationsListBox.Items(j).ToString())) Then
                                ' The loop leaves right after removing, so the shifted indices are
                                ' never used. Only the first matching row is removed per selected
                                ' row.
                                Me.AllLocationsListBox.Items.Remove(Me.AllLocationsListBox.Items(j).ToString())
                                Exit For
                            End If
                        Next
                    Next
                End If

                Voeg_Start_En_Eind_Toe()

                If Me.AllLocationsListBox.Items.Count > 0 Then
                    Me.CorrectedButton.Visible = True
                End If
            Else
                MsgBox("De begin- en eindregel kunnen niet worden verwijderd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            End If
        Else
            MsgBox("Selecteer eerst een regel in de lijst met geselecteerde locaties.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If

        SharedState.blnListBoxChanged = True
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Returns everything: the all-locations list is rebuilt from the project and the selected
    ''' list, including Start and Eind, is emptied.
    ''' </summary>
    Private Sub UpUpPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpUpPictureBox.Click
        SharedState.blnListBoxChanged = False
        Fill_Listbox_Calibratie_punten_Todo()
        Me.SelectedLocationsListBox.Items.Clear()
        SharedState.blnListBoxChanged = True
        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' Shows, without saving, what a row's coordinates become after the calibration correction. The
    ''' correction is the real calibration coordinate minus its measured coordinate, added to the
    ''' measured location.
    ''' </summary>
    Private Sub CorrectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorrectedButton.Click
        If Me.AllLocationsListBox.Text = String.Empty Then
            MsgBox("Selecteer eerst een regel in de lijst met alle locaties.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        ElseIf Me.AllLocationsListBox.Text <> String.Empty Then
            ' Only rows ending in "]" are corrected. Other text gets the refusal message at the
            ' end.
            If Mid(Me.AllLocationsListBox.Text, Len(Me.AllLocationsListBox.Text), 1) = "]" Then

                If Me.MeetitemComboBox.SelectedIndex = 0 Then
                    Dim aSample As B2B6DataProjectIndividualSample = GetIndividualSampleById(DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.Text), curProject)
                    ' Each coordinate is rebuilt from ExtractIdentifier and ExtractSegment(…, -1),
                    ' joined by SharedState.Rds, before CDbl turns it into a number. The same
                    ' pattern repeats for every value below.
                    Dim dblIjkLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLattitude, -1))
                    Dim dblIjkLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLongitude, -1))
                    ' For single data points the measured calibration coordinate comes from the
                    ' end measurement. The drilling and profile branches use the start
                    ' measurement.
                    Dim dblGemetenLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aSample.GPSCalibrationPointEndMeasuredLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aSample.GPSCalibrationPointEndMeasuredLattitude, -1))
                    Dim dblGemetenLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aSample.GPSCalibrationPointEndMeasuredLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aSample.GPSCalibrationPointEndMeasuredLongitude, -1))
                    ' For example, a real latitude of 52.100000 and a measured 52.100020 give
                    ' -0.000020. A location measured at 52.200050 is then shown as 52.200030.
                    Dim dblVerschilLat As Double = dblIjkLat - dblGemetenLat
                    Dim dblVerschilLon As Double = dblIjkLon - dblGemetenLon
                    Dim dblLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aSample.Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aSample.Lattitude, -1))
                    Dim dblLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aSample.Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aSample.Longitude, -1))
                    Dim dblGecorrigeerdLat As Double = dblLat + dblVerschilLat
                    Dim dblGecorrigeerdLon As Double = dblLon + dblVerschilLon

                    Dim strTekst As String = String.Empty
                    strTekst = strTekst & "Datapunt " & CStr(aSample.ID) & " - " & aSample.SampleName & vbCrLf
                    strTekst &= vbCrLf
                    strTekst = strTekst & "Gemeten lat: " & DrillingHelpers.ExtractIdentifier(aSample.Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aSample.Lattitude, 6) & vbCrLf
                    strTekst = strTekst & "Gemeten lon: " & DrillingHelpers.ExtractIdentifier(aSample.Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aSample.Longitude, 6) & vbCrLf
                    strTekst &= vbCrLf
                    strTekst &= "Gecorrigeerd"
                    ' The name comes from the item's own stored calibration id, while the
                    ' arithmetic above uses aNewCalibrationPoint. The two agree when the
                    ' all-locations handler has synced the combo to this row.
                    strTekst = strTekst & " via ijklocatie " & aSample.GPSCalibrationPointID & " - " & DrillingHelpers.FindCalibrationPoint(CInt(aSample.GPSCalibrationPointID), SharedState.myB2B6Data).CalibrationPointName & vbCrLf
                    strTekst = strTekst & "Lat: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLat)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLat), 6) & vbCrLf
                    strTekst = strTekst & "Lon: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLon)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLon), 6) & vbCrLf
                    MsgBox(strTekst)
                End If

                If Me.MeetitemComboBox.SelectedIndex = 1 Then
                    Dim aDrilling As B2B6DataProjectSIKB2000Drilling = GetDrillingById(DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.Text), curProject)
                    Dim dblIjkLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLattitude, -1))
                    Dim dblIjkLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLongitude, -1))
                    Dim dblGemetenLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aDrilling.GPSCalibrationPointStartMeasuredLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aDrilling.GPSCalibrationPointStartMeasuredLattitude, -1))
                    Dim dblGemetenLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aDrilling.GPSCalibrationPointStartMeasuredLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aDrilling.GPSCalibrationPointStartMeasuredLongitude, -1))
                    Dim dblVerschilLat As Double = dblIjkLat - dblGemetenLat
                    Dim dblVerschilLon As Double = dblIjkLon - dblGemetenLon
                    Dim dblLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aDrilling.Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aDrilling.Lattitude, -1))
                    Dim dblLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aDrilling.Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aDrilling.Longitude, -1))
                    Dim dblGecorrigeerdLat As Double = dblLat + dblVerschilLat
                    Dim dblGecorrigeerdLon As Double = dblLon + dblVerschilLon

                    Dim strTekst As String = String.Empty
                    strTekst = strTekst & "Datapunt " & CStr(aDrilling.ID) & " - " & aDrilling.DrillingName & vbCrLf
                    strTekst &= vbCrLf
                    strTekst = strTekst & "Gemeten lat: " & DrillingHelpers.ExtractIdentifier(aDrilling.Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aDrilling.Lattitude, 6) & vbCrLf
                    strTekst = strTekst & "Gemeten lon: " & DrillingHelpers.ExtractIdentifier(aDrilling.Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aDrilling.Longitude, 6) & vbCrLf
                    strTekst &= vbCrLf
                    strTekst &= "Gecorrigeerd"
                    strTekst = strTekst & " via ijklocatie " & aDrilling.GPSCalibrationPointID & " - " & DrillingHelpers.FindCalibrationPoint(CInt(aDrilling.GPSCalibrationPointID), SharedState.myB2B6Data).CalibrationPointName & vbCrLf
                    strTekst = strTekst & "Lat: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLat)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLat), 6) & vbCrLf
                    strTekst = strTekst & "Gemeten lon: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLon)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLon), 6) & vbCrLf
                    MsgBox(strTekst)
                End If

                If Me.MeetitemComboBox.SelectedIndex = 2 Then
                    ' For profiles the bank is read from the row text, and each bank has its own
                    ' set of calibration and location fields.
                    If DrillingHelpers.GetCodeType(Me.AllLocationsListBox.Text) = 1 Then
                        Dim aProfile As B2B6DataProjectWaterBottomTraverseProfile = GetProfileById(DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.Text), curProject)
                        Dim dblIjkLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLattitude, -1))
                        Dim dblIjkLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLongitude, -1))
                        Dim dblGemetenLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank1GPSCalibrationPointStartMeasuredLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank1GPSCalibrationPointStartMeasuredLattitude, -1))
                        Dim dblGemetenLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank1GPSCalibrationPointStartMeasuredLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank1GPSCalibrationPointStartMeasuredLongitude, -1))
                        Dim dblVerschilLat As Double = dblIjkLat - dblGemetenLat
                        Dim dblVerschilLon As Double = dblIjkLon - dblGemetenLon
                        Dim dblLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank1Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank1Lattitude, -1))
                        Dim dblLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank1Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank1Longitude, -1))
                        Dim dblGecorrigeerdLat As Double = dblLat + dblVerschilLat
                        Dim dblGecorrigeerdLon As Double = dblLon + dblVerschilLon

                        Dim strTekst As String = String.Empty
                        strTekst = strTekst & "Profiel " & CStr(aProfile.ID) & " - " & aProfile.ProfileName & vbCrLf
                        strTekst &= "Oever 1"
                        strTekst = strTekst & vbCrLf & DrillingHelpers.ExtractIdentifier(aProfile.Bank1Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank1Lattitude, 6) & vbCrLf
                        strTekst = strTekst & "Gemeten lon: " & DrillingHelpers.ExtractIdentifier(aProfile.Bank1Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank1Longitude, 6) & vbCrLf
                        strTekst &= vbCrLf
                        strTekst &= "Gecorrigeerd"
                        strTekst = strTekst & " via ijklocatie " & aProfile.Bank1GPSCalibrationPointID & " - " & DrillingHelpers.FindCalibrationPoint(CInt(aProfile.Bank1GPSCalibrationPointID), SharedState.myB2B6Data).CalibrationPointName & vbCrLf
                        strTekst = strTekst & "Lat: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLat)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLat), 6) & vbCrLf
                        strTekst = strTekst & "Gemeten lon: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLon)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLon), 6) & vbCrLf
                        MsgBox(strTekst)
                    End If

                    If DrillingHelpers.GetCodeType(Me.AllLocationsListBox.Text) = 2 Then
                        Dim aProfile As B2B6DataProjectWaterBottomTraverseProfile = GetProfileById(DrillingHelpers.ParseLabCode(Me.AllLocationsListBox.Text), curProject)
                        Dim dblIjkLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLattitude, -1))
                        Dim dblIjkLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aNewCalibrationPoint.RealLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aNewCalibrationPoint.RealLongitude, -1))
                        Dim dblGemetenLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank2GPSCalibrationPointStartMeasuredLattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank2GPSCalibrationPointStartMeasuredLattitude, -1))
                        Dim dblGemetenLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank2GPSCalibrationPointStartMeasuredLongitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank2GPSCalibrationPointStartMeasuredLongitude, -1))
                        Dim dblVerschilLat As Double = dblIjkLat - dblGemetenLat
                        Dim dblVerschilLon As Double = dblIjkLon - dblGemetenLon
                        Dim dblLat As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank2Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank2Lattitude, -1))
                        Dim dblLon As Double = CDbl(DrillingHelpers.ExtractIdentifier(aProfile.Bank2Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank2Longitude, -1))
                        Dim dblGecorrigeerdLat As Double = dblLat + dblVerschilLat
                        Dim dblGecorrigeerdLon As Double = dblLon + dblVerschilLon

                        Dim strTekst As String = String.Empty
                        strTekst = strTekst & "Profiel " & CStr(aProfile.ID) & " - " & aProfile.ProfileName & vbCrLf
                        strTekst &= "Oever 2"
                        strTekst = strTekst & vbCrLf & DrillingHelpers.ExtractIdentifier(aProfile.Bank2Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank2Lattitude, 6) & vbCrLf
                        strTekst = strTekst & "Gemeten lon: " & DrillingHelpers.ExtractIdentifier(aProfile.Bank2Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(aProfile.Bank2Longitude, 6) & vbCrLf
                        strTekst &= vbCrLf
                        strTekst &= "Gecorrigeerd"
                        strTekst = strTekst & " via ijklocatie " & aProfile.Bank2GPSCalibrationPointID & " - " & DrillingHelpers.FindCalibrationPoint(CInt(aProfile.Bank2GPSCalibrationPointID), SharedState.myB2B6Data).CalibrationPointName & vbCrLf
                        strTekst = strTekst & "Lat: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLat)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLat), 6) & vbCrLf
                        strTekst = strTekst & "Gemeten lon: " & DrillingHelpers.ExtractIdentifier(CStr(dblGecorrigeerdLon)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblGecorrigeerdLon), 6) & vbCrLf
                        MsgBox(strTekst)
                    End If
                End If

            Else
                MsgBox("Deze regel kan niet worden gecorrigeerd.")
            End If
        End If

        Me.Menu = Me.MainMenu1
    End Sub

    ''' <summary>
    ''' The button text doubles as the mode flag. ChangeMyControlsG and ChangeMyControlsP write the
    ''' exact strings this compares against, so the three must change together.
    ''' </summary>
    Private Sub GpsMeasurementsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GpsMeasurementsButton.Click
        SharedState.blnListBoxChanged = False

        If Me.GpsMeasurementsButton.Text = "Verberg alle locaties. Dankuw!" Then
            ' Measuring can start only with a non-empty selected list, which then holds at least
            ' Start, one location and Eind.
            If Me.SelectedLocationsListBox.Items.Count > 0 Then
                ChangeMyControlsP()
                Me.CorrectedButton.Visible = False
                MsgBox("Meet nu de locaties met ijklocatie " & Me.IjkLocationComboBox.Text & " als begin- en eindpunt.", MsgBoxStyle.Information, SharedState.strDialogTitle)
            Else
                MsgBox("Er zijn geen locaties geselecteerd.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            End If
        Else
            ' In measuring mode every click measures the row that is currently selected.
            bewerk_geselecteerde_Lgeselecteerdelocaties()
        End If

        SharedState.blnListBoxChanged = True
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        ' Asks about an unfinished series and returns to selection mode when allowed. The result
        ' only matters to the closing handler.
        controleren_Of_Alle_CalibratiePunten_zijn_Gevalideerd()
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub EditGpsLocationMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGpsLocationMenuItem.Click
        ' Start and Eind rows carry the old calibration text, so the series is dropped before the
        ' point can change.
        Me.SelectedLocationsListBox.Items.Clear()

        Dim intIdIJklocatie As Integer = 0
        Using frmCalibration As New CalibrationForm
            frmCalibration.IntIDIJklocatie = DrillingHelpers.ParseLabCode(Me.IjkLocationComboBox.Text)
            frmCalibration.ShowDialog()
            ' Reads the id back after the dialog closes, so a point created or chosen there
            ' becomes the current one.
            intIdIJklocatie = frmCalibration.IntIDIJklocatie
        End Using

        Me.IjkLocationComboBox.Items.Clear()
        Fill_Combo_IjKLocatie()
        Me.aNewCalibrationPoint = DrillingHelpers.FindCalibrationPoint(intIdIJklocatie, SharedState.myB2B6Data)
        ' Sets the combo text in the same "id - name" form that Fill_Combo_IjKLocatie uses, so
        ' ParseLabCode can read it back later.
        Me.IjkLocationComboBox.Text = CStr(Me.aNewCalibrationPoint.CalibrationPointId) & " - " & Me.aNewCalibrationPoint.CalibrationPointName
        SharedState.blnListBoxChanged = False
        Fill_Listbox_Calibratie_punten_Todo()
        SharedState.blnListBoxChanged = True

        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub ShowAllLocationsFullTextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllLocationsFullTextMenuItem.Click
        ' ListBox.Text is empty when no row is selected. The message box shows a row that is too
        ' long for the narrow list.
        If Me.AllLocationsListBox.Text = String.Empty Then
            MsgBox("Selecteer eerst een regel in de lijst met alle locaties.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            MsgBox(Me.AllLocationsListBox.Text, MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
    End Sub

    Private Sub ShowSelectedLocationsFullTextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSelectedLocationsFullTextMenuItem.Click
        If Me.SelectedLocationsListBox.Text = String.Empty Then
            MsgBox("Selecteer eerst een regel in de lijst met geselecteerde locaties.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        Else
            MsgBox(Me.SelectedLocationsListBox.Text, MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If
    End Sub

    Private Sub GpsSettingsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GpsSettingsMenuItem.Click
        Using myG00 As New GpsSettingsForm
            myG00.ShowDialog()
            ' Resets the receiver after the settings dialog, so any changed settings are used for
            ' the next reading.
            DrillingHelpers.ResetReceiver()
        End Using
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub GpsGraphicViewMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GpsGraphicViewMenuItem.Click
        ' Before the drawing opens, the user is sent to the GPS settings when no coordinate system
        ' has been chosen.
        If InGpsGrid() Then
            Using draw As New frmDraw
                draw.strTekeningType = "Calibratie Point Geotech"
                draw.curProject = curProject
                draw.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub SaveMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        ' Saving goes through the main form's save handler. This form only changes the project
        ' objects in memory.
        My.Forms.MainForm2.cmdSave_Click(sender, e)
        Me.Menu = Me.MainMenu1
    End Sub

    Private Sub Lege_Comboboxen_en_lijsten_maken()
        Me.MeetitemComboBox.Items.Clear()
        Me.IjkLocationComboBox.Items.Clear()
        Me.AllLocationsListBox.Items.Clear()
        Me.SelectedLocationsListBox.Items.Clear()
    End Sub

    ''' <summary>
    ''' Shows the single-step arrows when a kind is chosen. The empty fourth entry and no selection
    ''' both have empty text and exit early, so in practice only indices 0 to 2 reach the check.
    ''' </summary>
    Private Sub Toon_Pijlen()
        If Me.MeetitemComboBox.Text = String.Empty Then
            Exit Sub
        End If

        If Me.MeetitemComboBox.SelectedIndex <= 3 Then
            Me.DownPictureBox.Visible = True
            Me.UpPictureBox.Visible = True
        Else
            Me.DownPictureBox.Visible = False
            Me.UpPictureBox.Visible = False
        End If
    End Sub

    Private Sub Fill_Combo_Classificatie()
        ' GetProjectDataFlags gives the index to preselect. A value of -1 warns that there is
        ' nothing to validate and leaves the combo without a selection.
        Dim intIndex As Integer = DrillingHelpers.GetProjectDataFlags(curProject)

        If intIndex = -1 Then
            MsgBox("Er zijn geen gegevens in dit project om te valideren.", MsgBoxStyle.Information, SharedState.strDialogTitle)
        End If

        ' The order of these entries fixes the meaning of indices 0, 1 and 2 throughout the form.
        Me.MeetitemComboBox.Items.Add("Individuele datapunten")
        Me.MeetitemComboBox.Items.Add("SIKB2000 boringen")
        Me.MeetitemComboBox.Items.Add("Waterbodem dwarsprofielen")
        Me.MeetitemComboBox.Items.Add(String.Empty)
        Me.MeetitemComboBox.SelectedIndex = intIndex
    End Sub

    Private Sub Fill_Combo_IjKLocatie()
        ' Each entry is "id - name", which ParseLabCode and the id matching in the all-locations
        ' handler rely on.
        If SharedState.myB2B6Data.GPSCalibrationPoints IsNot Nothing Then
            For Each aPoint As B2B6DataGPSCalibrationPoint In SharedState.myB2B6Data.GPSCalibrationPoints
                Me.IjkLocationComboBox.Items.Add(CStr(aPoint.CalibrationPointId) & " - " & aPoint.CalibrationPointName)
            Next
        End If

        ' Selecting entry 0 fires the calibration-combo handler, which sets aNewCalibrationPoint.
        If Me.IjkLocationComboBox.Items.Count > 0 Then
            Me.IjkLocationComboBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Always clears first, so calling it repeatedly never duplicates rows. With no kind selected
    ''' the list stays empty.
    ''' </summary>
    Private Sub Fill_Listbox_Calibratie_punten_Todo()
        Me.AllLocationsListBox.Items.Clear()

        If Me.MeetitemComboBox.SelectedIndex = 0 Then
            Fill_Individuele_Datapunten()
        End If

        If Me.MeetitemComboBox.SelectedIndex = 1 Then
            Fill_SIKB2000_Boringen()
        End If

        If Me.MeetitemComboBox.SelectedIndex = 2 Then
            Fill_Waterbodem_Dwarsprofielen()
        End If

        ' The correction button is only shown here, never hidden. Hiding is left to the move
        ' handlers and the mode switch.
        If Me.AllLocationsListBox.Items.Count > 0 Then
            Me.CorrectedButton.Visible = True
        End If
    End Sub

    Private Sub Fill_Individuele_Datapunten()
        If curProject.IndividualSamples IsNot Nothing Then
            For Each aSample As B2B6DataProjectIndividualSample In curProject.IndividualSamples
                ' The calibration name is wrapped in " [@" and "@]" only when an id is stored.
                ' Strip_IJkpunt_Tekst searches for exactly these delimiters.
                Dim strIjkpunt As String = If(aSample.GPSCalibrationPointID = String.Empty, String.Empty, " [@" & DrillingHelpers.FindCalibrationPointName(CInt(aSample.GPSCalibrationPointID), SharedState.myB2B6Data) & "@]")
                Me.AllLocationsListBox.Items.Add(CStr(aSample.ID) & " - " & aSample.SampleName & strIjkpunt & " " & DrillingHelpers.BuildMeasurementStatus(0, aSample, 0))
            Next
        End If
    End Sub

    Private Sub Fill_SIKB2000_Boringen()
        If curProject.SIKB2000Drillings IsNot Nothing Then
            For Each aDrilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                Dim strIjkpunt As String = If(aDrilling.GPSCalibrationPointID = String.Empty, String.Empty, " [@" & DrillingHelpers.FindCalibrationPointName(CInt(aDrilling.GPSCalibrationPointID), SharedState.myB2B6Data) & "@]")
                Me.AllLocationsListBox.Items.Add(CStr(aDrilling.ID) & " - " & aDrilling.DrillingName & strIjkpunt & " " & DrillingHelpers.BuildMeasurementStatus(1, aDrilling, 0))
            Next
        End If
    End Sub

    Private Sub Fill_Waterbodem_Dwarsprofielen()
        If curProject.WaterBottomTraverseProfiles IsNot Nothing Then
            For Each aProfile As B2B6DataProjectWaterBottomTraverseProfile In curProject.WaterBottomTraverseProfiles
                Dim strIjkpunt1 As String = If(aProfile.Bank1GPSCalibrationPointID = String.Empty, String.Empty, " [@" & DrillingHelpers.FindCalibrationPointName(CInt(aProfile.Bank1GPSCalibrationPointID), SharedState.myB2B6Data) & "@]")
                ' A profile yields two rows, marked " oever 1" and " oever 2". The last argument
                ' to BuildMeasurementStatus selects the bank whose status is shown.
                Me.AllLocationsListBox.Items.Add(CStr(aProfile.ID) & " - " & aProfile.ProfileName & " oever 1" & strIjkpunt1 & " " & DrillingHelpers.BuildMeasurementStatus(2, aProfile, 1))

                Dim strIjkpunt2 As String = If(aProfile.Bank2GPSCalibrationPointID = String.Empty, String.Empty, " [@" & DrillingHelpers.FindCalibrationPointName(CInt(aProfile.Bank2GPSCalibrationPointID), SharedState.myB2B6Data) & "@]")
                Me.AllLocationsListBox.Items.Add(CStr(aProfile.ID) & " - " & aProfile.ProfileName & " oever 2" & strIjkpunt2 & " " & DrillingHelpers.BuildMeasurementStatus(2, aProfile, 2))
            Next
        End If
    End Sub

    Private Sub Strip_IJkpunt_Tekst()
        Dim intBegin As Integer
        Dim intEind As Integer
        Dim strVoor As String
        Dim strNa As String
        Dim strA, strB, strC As String

        For i As Integer = 0 To Me.SelectedLocationsListBox.Items.Count - 1
            strVoor = String.Empty
            ' The search stops four characters before the end, so the delimiters must be followed
            ' by status text to be found.
            For intBegin = 1 To Len(Me.SelectedLocationsListBox.Items(i).ToString()) - 4
                strA = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), intBegin, 1)
                strB = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), intBegin + 1, 1)
                strC = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), intBegin + 2, 1)
                If strA & strB & strC = " [@" Then
                    strVoor = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), 1, intBegin)
                    Exit For
                End If
            Next

            strNa = String.Empty
            ' Starts just past " [@", so the closing "@] " is looked for only after the opening
            ' delimiter.
            For intEind = intBegin + 3 To Len(Me.SelectedLocationsListBox.Items(i).ToString()) - 4
                strA = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), intEind, 1)
                strB = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), intEind + 1, 1)
                strC = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), intEind + 2, 1)
                If strA & strB & strC = "@] " Then
                    strNa = Mid(Me.SelectedLocationsListBox.Items(i).ToString(), intEind + 3, Len(Me.SelectedLocationsListBox.Items(i).ToString()))
                    Exit For
                End If
            Next

            If strVoor <> String.Empty And strNa <> String.Empty Then
                Me.SelectedLocationsListBox.Items(i) = strVoor & strNa
            End If
        Next
    End Sub

    ''' <summary>
    ''' Linear search by id. When there is no match, or no collection, it returns a new blank object
    ''' rather than Nothing, so callers never fail on a missing item, but whatever they write to
    ''' that blank object never reaches the project.
    ''' </summary>
    Private Function GetIndividualSampleById(ByVal intId As Integer, ByVal aProject As B2B6DataProject) As B2B6DataProjectIndividualSample
        Dim aResult As New B2B6DataProjectIndividualSample
        If aProject.IndividualSamples IsNot Nothing Then
            For Each aSample As B2B6DataProjectIndividualSample In aProject.IndividualSamples
                If aSample.ID = intId Then
                    aResult = aSample
                    Exit For
                End If
            Next
        End If
        Return aResult
    End Function

    Private Function GetDrillingById(ByVal intId As Integer, ByVal aProject As B2B6DataProject) As B2B6DataProjectSIKB2000Drilling
        Dim aResult As New B2B6DataProjectSIKB2000Drilling
        If aProject.SIKB2000Drillings IsNot Nothing Then
            For Each aDrilling As B2B6DataProjectSIKB2000Drilling In aProject.SIKB2000Drillings
                If aDrilling.ID = intId Then
                    aResult = aDrilling
                    Exit For
                End If
            Next
        End If
        Return aResult
    End Function

    Private Function GetProfileById(ByVal intId As Integer, ByVal aProject As B2B6DataProject) As B2B6DataProjectWaterBottomTraverseProfile
        Dim aResult As New B2B6DataProjectWaterBottomTraverseProfile
        If aProject.WaterBottomTraverseProfiles IsNot Nothing Then
            For Each aProfile As B2B6DataProjectWaterBottomTraverseProfile In aProject.WaterBottomTraverseProfiles
                If aProfile.ID = intId Then
                    aResult = aProfile
                    Exit For
                End If
            Next
        End If
        Return aResult
    End Function

    ''' <summary>
    ''' Start is inserted at the top whenever there are rows. Eind is appended when there is more
    ''' than one row, which after the insert means whenever the list was not empty. Both are added
    ''' unmeasured, as " ]".
    ''' </summary>
    Private Sub Voeg_Start_En_Eind_Toe()
        If Me.SelectedLocationsListBox.Items.Count > 0 Then
            Me.SelectedLocationsListBox.Items.Insert(0, "Start - " & Me.IjkLocationComboBox.Text & " [ ]")
        End If

        If Me.SelectedLocationsListBox.Items.Count > 1 Then
            Me.SelectedLocationsListBox.Items.Add("Eind - " & Me.IjkLocationComboBox.Text & " [ ]")
        End If
    End Sub

    ''' <summary>
    ''' Removes the first Start and the first Eind row found. Each loop exits right after its
    ''' removal, so index shifts do no harm.
    ''' </summary>
    Private Sub Verwijder_Start_En_Eind()
        For i As Integer = 0 To Me.SelectedLocationsListBox.Items.Count - 1
            If DrillingHelpers.NormalizeLabName(Me.SelectedLocationsListBox.Items(i).ToString()) = "Start" Then
                Me.SelectedLocationsListBox.Items.Remove(Me.SelectedLocationsListBox.Items(i))
                Exit For
            End If
        Next

        For i As Integer = 0 To Me.SelectedLocationsListBox.Items.Count - 1
            If DrillingHelpers.NormalizeLabName(Me.SelectedLocationsListBox.Items(i).ToString()) = "Eind" Then
                Me.SelectedLocationsListBox.Items.Remove(Me.SelectedLocationsListBox.Items(i))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switches to measuring layout. The selected list grows to fill the space of the hidden
    ''' all-locations list, and all sizes are scaled by intPixelFactor for the screen.
    ''' </summary>
    Private Sub ChangeMyControlsP()
        SelectedLocationsLabel.Top = 57 * SharedState.intPixelFactor
        SelectedLocationsListBox.Top = 72 * SharedState.intPixelFactor
        SelectedLocationsListBox.Height = 183 * SharedState.intPixelFactor

        'Disables
        IjkLocationComboBox.Enabled = False
        MeetitemComboBox.Enabled = False
        AllLocationsListBox.Enabled = False

        'voorlopig Invisible
        AllLocationsListBox.Visible = False
        AllLocationsLabel.Visible = False

        DownDownPictureBox.Visible = False
        DownPictureBox.Visible = False
        UpPictureBox.Visible = False
        UpUpPictureBox.Visible = False

        SelectedLocationsListBox.Enabled = True
        GpsMeasurementsButton.Text = "Meet geselecteerde locatie"
        Me.StopButton.Visible = True

        ' Selects the Start row, so measuring begins at the calibration point.
        Me.SelectedLocationsListBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Restores the selection layout with the designer's positions, scaled by intPixelFactor, and
    ''' unlocks the choices.
    ''' </summary>
    Private Sub ChangeMyControlsG()
        SelectedLocationsLabel.Top = 157 * SharedState.intPixelFactor
        SelectedLocationsListBox.Top = 172 * SharedState.intPixelFactor
        SelectedLocationsListBox.Height = 72 * SharedState.intPixelFactor

        'Enables
        IjkLocationComboBox.Enabled = True
        MeetitemComboBox.Enabled = True
        AllLocationsListBox.Enabled = True

        'back to visible
        AllLocationsListBox.Visible = True
        AllLocationsLabel.Visible = True

        DownDownPictureBox.Visible = True
        DownPictureBox.Visible = True
        UpPictureBox.Visible = True
        UpUpPictureBox.Visible = True

        SelectedLocationsListBox.Enabled = True

        ' Writes back the text that the measurement button handler treats as selection mode.
        GpsMeasurementsButton.Text = "Verberg alle locaties. Dankuw!"
        StopButton.Visible = False

        Me.SelectedLocationsListBox.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Measures the selected row with the GPS dialog. It stores Start and Eind readings in the form
    ''' fields and location readings in the project item, marks the row "X]" and moves to the next
    ''' row. After the last row it checks the series and saves it.
    ''' </summary>
    Private Sub bewerk_geselecteerde_Lgeselecteerdelocaties()
        ' The character before the final "]" of row 0 is a space while Start is unmeasured. In
        ' that case any other row is refused and Start is selected instead.
        If Mid(SelectedLocationsListBox.Items(0).ToString(), Len(SelectedLocationsListBox.Items(0).ToString()) - 1, 1) = " " And Not SelectedLocationsListBox.SelectedIndex = 0 Then
            MsgBox("Meet eerst het beginpunt (ijklocatie).", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            SelectedLocationsListBox.SelectedIndex = 0
        ElseIf DrillingHelpers.CheckRequiredFilesExist() Then
            Using myG02 As New GpsPositionForm
                myG02.blnShowOkGpsTestMessage = False
                myG02.ShowDialog()
            End Using

            ' Proceeds only when the shared accepted flag is set after the position dialog. The
            ' flag is lowered again at the end, so every reading needs a fresh acceptance.
            If SharedState.blnLatLonAccepted Then
                If DrillingHelpers.NormalizeLabName(SelectedLocationsListBox.SelectedItem.ToString()) = "Start" Then
                    dtStartTime = Date.Now
                    dblStartLatitude = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                    dblStartLongitude = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                    ' Replaces the last two characters with "X]", so "Start - 1 - Dijk [ ]"
                    ' becomes "Start - 1 - Dijk [X]".
                    SelectedLocationsListBox.Items(SelectedLocationsListBox.SelectedIndex) = Mid(SelectedLocationsListBox.SelectedItem.ToString(), 1, Len(SelectedLocationsListBox.SelectedItem.ToString()) - 2) & "X]"
                End If

                ' Location rows write straight into the project object returned by the lookup, so
                ' the reading is part of the project even before the series is saved.
                If DrillingHelpers.NormalizeLabName(SelectedLocationsListBox.SelectedItem.ToString()) <> "Start" And DrillingHelpers.NormalizeLabName(SelectedLocationsListBox.SelectedItem.ToString()) <> "Eind" Then
                    If MeetitemComboBox.SelectedIndex = 0 Then
                        Dim aSample As B2B6DataProjectIndividualSample = GetIndividualSampleById(DrillingHelpers.ParseLabCode(SelectedLocationsListBox.SelectedItem.ToString()), curProject)
                        aSample.Lattitude = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                        aSample.Longitude = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                        aSample.GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
                    End If

                    If MeetitemComboBox.SelectedIndex = 1 Then
                        Dim aDrilling As B2B6DataProjectSIKB2000Drilling = GetDrillingById(DrillingHelpers.ParseLabCode(SelectedLocationsListBox.SelectedItem.ToString()), curProject)
                        aDrilling.Lattitude = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                        aDrilling.Longitude = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                        aDrilling.GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
                    End If

                    If MeetitemComboBox.SelectedIndex = 2 Then
                        Dim aProfile As B2B6DataProjectWaterBottomTraverseProfile = GetProfileById(DrillingHelpers.ParseLabCode(SelectedLocationsListBox.SelectedItem.ToString()), curProject)
                        If DrillingHelpers.GetCodeType(SelectedLocationsListBox.SelectedItem.ToString()) = 1 Then
                            aProfile.Bank1Lattitude = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                            aProfile.Bank1Longitude = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                            aProfile.Bank1GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
                        End If
                        If DrillingHelpers.GetCodeType(SelectedLocationsListBox.SelectedItem.ToString()) = 2 Then
                            aProfile.Bank2Lattitude = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                            aProfile.Bank2Longitude = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                            aProfile.Bank2GPSMeasuringTime = DrillingHelpers.FormatDateTimeWithSeconds(Date.Now)
                        End If
                    End If

                    SelectedLocationsListBox.Items(SelectedLocationsListBox.SelectedIndex) = Mid(SelectedLocationsListBox.SelectedItem.ToString(), 1, Len(SelectedLocationsListBox.SelectedItem.ToString()) - 2) & "X]"
                End If

                If DrillingHelpers.NormalizeLabName(SelectedLocationsListBox.SelectedItem.ToString()) = "Eind" Then
                    dtEndTime = Date.Now
                    dblEndLatitude = DrillingHelpers.ParseCoordinateText(SharedState.strLatitude)
                    dblEndLongitude = DrillingHelpers.ParseCoordinateText(SharedState.strLongitude)
                    SelectedLocationsListBox.Items(SelectedLocationsListBox.SelectedIndex) = Mid(SelectedLocationsListBox.SelectedItem.ToString(), 1, Len(SelectedLocationsListBox.SelectedItem.ToString()) - 2) & "X]"
                End If

                ' Advances one row after each reading. The completion check runs only once the
                ' Eind row, the last row, has been measured.
                If SelectedLocationsListBox.SelectedIndex < SelectedLocationsListBox.Items.Count - 1 Then
                    SelectedLocationsListBox.SelectedIndex = SelectedLocationsListBox.SelectedIndex + 1
                Else
                    SelectedLocationsListBox.SelectedIndex = SelectedLocationsListBox.Items.Count - 1
                    ' Alle_Punten_Gemeten may reopen the Eind row and select a missed location, in
                    ' which case nothing is saved yet.
                    If Alle_Punten_Gemeten() Then
                        Dim blnOpslaan As Boolean = True
                        Dim dblAfstand As Double = DrillingHelpers.CalculateDistance(dblStartLatitude, dblStartLongitude, dblEndLatitude, dblEndLongitude)
                        Dim strAfstand As String = DrillingHelpers.ExtractIdentifier(CStr(dblAfstand)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblAfstand), 2)
                        ' A start-to-end distance of 2 or more, shown in metres, offers a new
                        ' measurement. An answer of 6 leaves the series unsaved so it can be
                        ' measured again.
                        If dblAfstand >= 2 Then
                            Dim dblAntwoord As Double = DrillingHelpers.CloseMessagePanel(Me, "De afstand tussen de begin- en eindmeting op de ijklocatie is " & strAfstand & " m. Wilt u opnieuw meten?", "YesNo", SharedState.strDialogTitle)
                            If dblAntwoord = MsgBoxResult.Yes Then
                                blnOpslaan = False
                            Else
                                blnOpslaan = True
                            End If
                        End If

                        ' The deviation check only reports its findings. Saving and returning to
                        ' selection mode follow whatever it finds.
                        If blnOpslaan Then
                            Controleer_Afwijking()
                            Opslaan_Validatie_Metingen()
                            ChangeMyControlsG()
                        End If
                    End If
                End If

                SharedState.blnLatLonAccepted = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only the rows between Start and Eind. On the first unmeasured one it selects that row
    ''' and resets the Eind marker to " ]". For example, rows Start X, A X, B " ", Eind X leave B
    ''' selected and Eind unmeasured, so the end point is measured again after B.
    ''' </summary>
    Private Function Alle_Punten_Gemeten() As Boolean
        Dim blnResult As Boolean = True

        For i As Integer = 1 To SelectedLocationsListBox.Items.Count - 2
            If Mid(SelectedLocationsListBox.Items(i).ToString(), Len(SelectedLocationsListBox.Items(i).ToString()) - 1, 1) = " " Then
                MsgBox("Niet alle locaties zijn gemeten.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                SelectedLocationsListBox.SelectedIndex = i
                blnResult = False
                SelectedLocationsListBox.Items(SelectedLocationsListBox.Items.Count - 1) = Mid(SelectedLocationsListBox.Items(SelectedLocationsListBox.Items.Count - 1).ToString(), 1, Len(SelectedLocationsListBox.Items(SelectedLocationsListBox.Items.Count - 1).ToString()) - 2) & " ]"
                Exit For
            End If
        Next

        Return blnResult
    End Function

    ''' <summary>
    ''' Collects problems with the series. The check fails when the calibration point has no known
    ''' coordinates or when the Start reading lies more than 2000 m from them. A start-to-end
    ''' distance of 2 m or more is added as a note.
    ''' </summary>
    Private Function Controleer_Afwijking() As Boolean
        Dim blnResult As Boolean = True
        Dim strKop As String = "Let op! "
        Dim strFout As String = String.Empty
        Dim strAfwijking As String = String.Empty

        ' In VB a Nothing string compares equal to String.Empty, so missing coordinates are caught
        ' here as well.
        If aNewCalibrationPoint.RealLattitude = String.Empty Or aNewCalibrationPoint.RealLongitude = String.Empty Then
            strFout = "De ijklocatie heeft geen bekende coördinaten. "
            blnResult = False
        End If

        If aNewCalibrationPoint.RealLattitude IsNot Nothing And aNewCalibrationPoint.RealLongitude IsNot Nothing Then
            ' The limit is 2000 because CalculateDistance yields metres, matching the 2 km in the
            ' message.
            If DrillingHelpers.CalculateDistance(aNewCalibrationPoint.RealLattitude, aNewCalibrationPoint.RealLongitude, dblStartLatitude, dblStartLongitude) > 2000 Then
                strFout &= "De gemeten ijklocatie ligt meer dan 2 km van "
                strFout = strFout & "ijklocatie " & CStr(aNewCalibrationPoint.CalibrationPointId) & " - " & aNewCalibrationPoint.CalibrationPointName & ". "
                blnResult = False
            End If
        End If

        Dim dblAfstand As Double = DrillingHelpers.CalculateDistance(dblStartLatitude, dblStartLongitude, dblEndLatitude, dblEndLongitude)
        If dblAfstand >= 2 Then
            System.Windows.Forms.Application.DoEvents()
            strAfwijking &= vbCrLf
            strAfwijking = strAfwijking & "Afwijking begin/eind: " & DrillingHelpers.ExtractIdentifier(CStr(dblAfstand)) & SharedState.Rds & DrillingHelpers.ExtractSegment(CStr(dblAfstand), 2) & " m"
            strAfwijking &= vbCrLf
        End If

        ' Only without problems is every row, Start and Eind included, marked "V]". Each row is
        ' selected in turn, which leaves the last row selected.
        If strFout = String.Empty Then
            For i As Integer = 0 To SelectedLocationsListBox.Items.Count - 1
                SelectedLocationsListBox.SelectedIndex = i
                SelectedLocationsListBox.Items(SelectedLocationsListBox.SelectedIndex) = Mid(SelectedLocationsListBox.SelectedItem.ToString(), 1, Len(SelectedLocationsListBox.SelectedItem.ToString()) - 2) & "V]"
            Next
            strFout = "De metingen zijn gevalideerd. "
            MsgBox(strFout & strAfwijking, MsgBoxStyle.Information, SharedState.strDialogTitle)
        Else
            MsgBox(strKop & strFout & strAfwijking, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
        End If

        Return blnResult
    End Function

    ''' <summary>
    ''' Copies the series data onto every item between Start and Eind: the calibration id parsed
    ''' from the combo, the start and end times, and the start and end coordinates. It then flags
    ''' the data as changed so a later save writes it out.
    ''' </summary>
    Private Sub Opslaan_Validatie_Metingen()
        For i As Integer = 1 To SelectedLocationsListBox.Items.Count - 2
            If MeetitemComboBox.SelectedIndex = 0 Then
                Dim aSample As B2B6DataProjectIndividualSample = GetIndividualSampleById(DrillingHelpers.ParseLabCode(SelectedLocationsListBox.Items(i).ToString()), curProject)
                ' Every item stores the id from the combo, so aNewCalibrationPoint and the combo
                ' must still agree here.
                aSample.GPSCalibrationPointID = DrillingHelpers.ParseLabCode(IjkLocationComboBox.Text).ToString()
                aSample.GPSValidationMeasuringStartTime = DrillingHelpers.FormatDateTimeWithSeconds(dtStartTime)
                aSample.GPSCalibrationPointStartMeasuredLattitude = dblStartLatitude
                aSample.GPSCalibrationPointStartMeasuredLongitude = dblStartLongitude
                aSample.GPSValidationMeasuringEndTime = DrillingHelpers.FormatDateTimeWithSeconds(dtEndTime)
                aSample.GPSCalibrationPointEndMeasuredLattitude = dblEndLatitude
                aSample.GPSCalibrationPointEndMeasuredLongitude = dblEndLongitude
            End If

            If MeetitemComboBox.SelectedIndex = 1 Then
                Dim aDrilling As B2B6DataProjectSIKB2000Drilling = GetDrillingById(DrillingHelpers.ParseLabCode(SelectedLocationsListBox.Items(i).ToString()), curProject)
                aDrilling.GPSCalibrationPointID = DrillingHelpers.ParseLabCode(IjkLocationComboBox.Text).ToString()
                aDrilling.GPSValidationMeasuringStartTime = DrillingHelpers.FormatDateTimeWithSeconds(dtStartTime)
                aDrilling.GPSCalibrationPointStartMeasuredLattitude = dblStartLatitude
                aDrilling.GPSCalibrationPointStartMeasuredLongitude = dblStartLongitude
                aDrilling.GPSValidationMeasuringEndTime = DrillingHelpers.FormatDateTimeWithSeconds(dtEndTime)
                aDrilling.GPSCalibrationPointEndMeasuredLattitude = dblEndLatitude
                aDrilling.GPSCalibrationPointEndMeasuredLongitude = dblEndLongitude
            End If

            If MeetitemComboBox.SelectedIndex = 2 Then
                Dim aProfile As B2B6DataProjectWaterBottomTraverseProfile = GetProfileById(DrillingHelpers.ParseLabCode(SelectedLocationsListBox.Items(i).ToString()), curProject)
                ' Each profile row saves into its own bank's fields, chosen by GetCodeType on the
                ' row text.
                If DrillingHelpers.GetCodeType(SelectedLocationsListBox.Items(i).ToString()) = 1 Then
                    aProfile.Bank1GPSCalibrationPointID = DrillingHelpers.ParseLabCode(IjkLocationComboBox.Text).ToString()
                    aProfile.Bank1GPSValidationMeasuringStartTime = DrillingHelpers.FormatDateTimeWithSeconds(dtStartTime)
                    aProfile.Bank1GPSCalibrationPointStartMeasuredLattitude = dblStartLatitude
                    aProfile.Bank1GPSCalibrationPointStartMeasuredLongitude = dblStartLongitude
                    aProfile.Bank1GPSValidationMeasuringEndTime = DrillingHelpers.FormatDateTimeWithSeconds(dtEndTime)
                    aProfile.Bank1GPSCalibrationPointEndMeasuredLattitude = dblEndLatitude
                    aProfile.Bank1GPSCalibrationPointEndMeasuredLongitude = dblEndLongitude
                End If
                If DrillingHelpers.GetCodeType(SelectedLocationsListBox.Items(i).ToString()) = 2 Then
                    aProfile.Bank2GPSCalibrationPointID = DrillingHelpers.ParseLabCode(IjkLocationComboBox.Text).ToString()
                    aProfile.Bank2GPSValidationMeasuringStartTime = DrillingHelpers.FormatDateTimeWithSeconds(dtStartTime)
                    aProfile.Bank2GPSCalibrationPointStartMeasuredLattitude = dblStartLatitude
                    aProfile.Bank2GPSCalibrationPointStartMeasuredLongitude = dblStartLongitude
                    aProfile.Bank2GPSValidationMeasuringEndTime = DrillingHelpers.FormatDateTimeWithSeconds(dtEndTime)
                    aProfile.Bank2GPSCalibrationPointEndMeasuredLattitude = dblEndLatitude
                    aProfile.Bank2GPSCalibrationPointEndMeasuredLongitude = dblEndLongitude
                End If
            End If
        Next

        DrillingHelpers.MarkDataChanged()
    End Sub

    ''' <summary>
    ''' Looks at the Eind row. A space before its final "]" means the series is unfinished and the
    ''' user is asked. An answer of 6 returns to selection mode with True; 2 or 7 keep the series
    ''' and return False. A finished series returns to selection mode without asking.
    ''' </summary>
    Private Function controleren_Of_Alle_CalibratiePunten_zijn_Gevalideerd() As Boolean
        Dim blnResult As Boolean = True
        Dim dblAntwoord As Double

        ' Reads the last item, so the selected list must not be empty. The closing handler checks
        ' the count before calling.
        If Mid(SelectedLocationsListBox.Items(SelectedLocationsListBox.Items.Count - 1).ToString(), Len(SelectedLocationsListBox.Items(SelectedLocationsListBox.Items.Count - 1).ToString()) - 1, 1) = " " Then
            dblAntwoord = DrillingHelpers.CloseMessagePanel(Me, "De validatie is nog niet afgerond. Wilt u stoppen?", "YesNoCancel", SharedState.strDialogTitle)

            If dblAntwoord = MsgBoxResult.Yes Then
                ChangeMyControlsG()
                CorrectedButton.Visible = True
                blnResult = True
            End If

            ' A False result is what makes the closing handler cancel.
            If dblAntwoord = MsgBoxResult.Cancel Or dblAntwoord = MsgBoxResult.No Then
                blnResult = False
            End If
        Else
            ChangeMyControlsG()
            CorrectedButton.Visible = True
            blnResult = True
        End If

        Return blnResult
    End Function

    Private Function InGpsGrid() As Boolean
        Dim blnResult As Boolean = True

        If blnResult Then
            ' Compares only the first seven characters of the grid setting. When no coordinate
            ' system has been chosen, the settings dialog opens.
            If Mid(SharedState.GpsGrid, 1, 7) = "-- Geen" Then
                MsgBox("Kies eerst een coördinatenstelsel in de GPS instellingen.", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                GpsSettingsMenuItem_Click(New Object, New System.EventArgs)
            End If
        End If

        Return blnResult
    End Function

    ''' <summary>
    ''' Only direct children of BackgroundPanel of the listed control types get the handler. The two
    ''' menus are covered through their Popup events.
    ''' </summary>
    Private Sub AttachGotFocusHandlers()
        For Each ctl As System.Windows.Forms.Control In BackgroundPanel.Controls
            If TypeOf ctl Is System.Windows.Forms.TextBox Or TypeOf ctl Is System.Windows.Forms.ComboBox Or TypeOf ctl Is System.Windows.Forms.CheckBox Or TypeOf ctl Is System.Windows.Forms.ListBox Or TypeOf ctl Is System.Windows.Forms.Button Then
                AddHandler ctl.GotFocus, AddressOf Control_GotFocus
            End If
        Next
        AddHandler NextMenuItem.Popup, AddressOf Control_GotFocus
        AddHandler MainMenuItem.Popup, AddressOf Control_GotFocus
    End Sub

    ''' <summary>
    ''' While this form's message panel is visible, any focus change sends the focus back to its OK
    ''' button and disables the menu. Once the panel is disposed, the menu is enabled again.
    ''' </summary>
    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If SharedState.MessagePanel.IsDisposed Then
            DrillingHelpers.EnableMenuItems(MainMenuItem, MainMenuItem)
        Else
            ' The panel is shared between forms, so its name, the form name plus "_MessagePanel",
            ' decides whether it belongs to this form.
            If SharedState.MessagePanel.Name = Me.Name & "_MessagePanel" And SharedState.MessagePanel.Visible Then
                DrillingHelpers.FocusOkButton(SharedState.MessagePanel)
                DrillingHelpers.DisableMenuItems(MainMenuItem, MainMenuItem)
            End If
        End If
    End Sub

End Class
End Namespace

Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Microsoft.Win32
Imports [Shared]
Imports EvraNo

''' <summary>
''' GPS (issue 14): receiver settings, the position screen fed by the stand-in receiver
''' (stubs/gps-receiver.sh, needs socat), NMEA parsing, grid conversions, GPS series, fixed points
''' and calibration points, each opened the way the tool menu or the GPS screens open them.
''' </summary>
Public Class GpsTests

    ''' <summary>The stand-in receiver's port; Mono lists /dev/ttyUSB* as serial ports.</summary>
    Private Const ReceiverPort As String = "/dev/ttyUSB-GPS-tests"

#Region "Helpers"

    ''' <summary>A text of the program's resources (My.Resources.X, or the flat ones with "Resources").</summary>
    Private Shared Function Res(ByVal table As String, ByVal name As String) As String
        Dim baseName As String = If(table = "Resources", "Resources", "My.Resources." & table)
        Return New Global.System.Resources.ResourceManager(baseName, GetType(GpsPositionForm).Assembly).GetString(name)
    End Function

    ''' <summary>The key GpsSettingsForm writes and GpsPositionForm reads.</summary>
    Private Shared Function SettingsKey() As String
        Return Res("Constants", "C_GpsRegistrykey") & "\" & Res("Constants", "C_GpsSubkey")
    End Function

    ''' <summary>Runs body with the GPS settings emptied, then puts the earlier settings back.</summary>
    Private Shared Sub WithCleanSettings(ByVal body As Action)
        Dim saved As New Dictionary(Of String, Object)
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SettingsKey())
            For Each name As String In key.GetValueNames()
                saved(name) = key.GetValue(name)
                key.DeleteValue(name)
            Next
        End Using
        Try
            body()
        Finally
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SettingsKey())
                For Each name As String In key.GetValueNames()
                    key.DeleteValue(name)
                Next
                For Each pair In saved
                    key.SetValue(pair.Key, pair.Value)
                Next
            End Using
        End Try
    End Sub

    ''' <summary>Starts stubs/gps-receiver.sh on the port and waits until the port exists.</summary>
    Private Shared Function StartReceiver(<CallerFilePath> Optional ByVal source As String = "") As System.Diagnostics.Process
        Dim script As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(source), "..", "..", "stubs", "gps-receiver.sh"))
        Dim info As New System.Diagnostics.ProcessStartInfo("bash", """" & script & """ " & ReceiverPort) With {.UseShellExecute = False}
        info.EnvironmentVariables("GPS_FEED") = Path.Combine(TestHost.Folder, "gps.feed")
        Dim receiver As System.Diagnostics.Process = System.Diagnostics.Process.Start(info)
        Dim until As Date = Now.AddSeconds(10)
        Do Until File.Exists(ReceiverPort) OrElse Now > until
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(File.Exists(ReceiverPort), "the stand-in receiver did not start (is socat installed?)")
        Return receiver
    End Function

    ''' <summary>Stops the stand-in receiver the way Ctrl-C would, so it also ends its socat.</summary>
    Private Shared Sub StopReceiver(ByVal receiver As System.Diagnostics.Process)
        System.Diagnostics.Process.Start("kill", "-TERM " & receiver.Id).WaitForExit()
        receiver.WaitForExit(5000)
    End Sub

    ''' <summary>What the receiver sends in two and a half seconds, read from the program's end of the port.</summary>
    Private Shared Function ReadReceiver() As String
        Dim info As New System.Diagnostics.ProcessStartInfo("timeout", "2.5 cat " & ReceiverPort) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using reader As System.Diagnostics.Process = System.Diagnostics.Process.Start(info)
            Dim text As String = reader.StandardOutput.ReadToEnd()
            reader.WaitForExit()
            Return text
        End Using
    End Function

    ''' <summary>
    ''' What the position screen's timer does with one read of the port: split it at the sentence
    ''' start and hand the first RMC, GGA, GSA and GSV to the interpreter, told apart by the same
    ''' resources. The timer itself runs only on an open port, and opening it stops in the receiver
    ''' preset (a hidden text). The read starts at the first GGA, the start of a receiver cycle.
    ''' </summary>
    Private Shared Sub FeedLikeTheTimer(ByVal interpreter As NmeaInterpreter, ByVal read As String)
        Dim found As New HashSet(Of String)
        Dim kinds As String() = {Res("Nmea", "C_FoundRMC"), Res("Nmea", "C_FoundGGA"), Res("Nmea", "C_FoundGPGSA"), Res("Nmea", "C_FoundGPGSV")}
        For Each piece As String In Split(read.Substring(read.IndexOf("$GPGGA")), Res("Formulieren", "Formulier_Lannevan_nummer_30"))
            Dim kind As String = Mid(piece, 1, 5)
            If kinds.Contains(kind) AndAlso found.Add(kind) Then
                interpreter.Parse(piece)
            End If
        Next
    End Sub

    ''' <summary>Exceptions thrown on the window thread while body runs (Mono hands those of a screen's Load there).</summary>
    Private Shared Function ThreadExceptions(ByVal body As Action) As List(Of Exception)
        Dim caught As New List(Of Exception)
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(o, e) caught.Add(e.Exception)
        AddHandler Application.ThreadException, handler
        Try
            body()
            TestHost.Pump()
        Finally
            RemoveHandler Application.ThreadException, handler
        End Try
        Return caught
    End Function

    ''' <summary>Start disposes the shared message panel once its checks pass; the screens test for that.</summary>
    Private Shared Sub AsAfterStart()
        SharedState.MessagePanel.Visible = False
        SharedState.MessagePanel.Dispose()
    End Sub

    ''' <summary>A calibration point as the data file holds it.</summary>
    Private Shared Function AddCalibrationPoint() As B2B6DataGPSCalibrationPoint
        Dim point As New B2B6DataGPSCalibrationPoint With {.CalibrationPointId = 1, .CalibrationPointName = "Kerk", _
            .RealLattitude = "N52.1551744", .RealLongitude = "E5.3872062", .Description = "toren"}
        SharedState.myB2B6Data.AddGpsCalibrationPoint(point, False)
        Return point
    End Function

    ''' <summary>An NMEA sentence with its checksum, as a receiver sends it.</summary>
    Private Shared Function Sentence(ByVal body As String) As String
        Dim sum As Integer = 0
        For Each c As Char In body
            sum = sum Xor AscW(c)
        Next
        Return "$" & body & "*" & sum.ToString("X2") & vbCrLf
    End Function

#End Region

#Region "Settings and position"

    ''' <summary>
    ''' Job 1: receiver, port (the stand-in receiver's is offered), baud, country and grid are
    ''' stored, shown again, and used by the position screen: its port is set to the chosen
    ''' receiver's port and baud and the grid is published. Opening the port then fails: without
    ''' the preload library (stubs/pty-modem-lines.c) Mono cannot open a pseudo-terminal as a
    ''' serial port, which the screen reports. With it the port opens and the receiver preset
    ''' never ends: its checksum is padded with a hidden text until it is four characters long.
    ''' </summary>
    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    Public Sub SettingsAreStoredShownAgainAndUsedByThePositionScreen(ByVal receiverInUse As Integer)
        TestHost.Run(Sub()
                         AsAfterStart()
                         WithCleanSettings(
                             Sub()
                                 Dim receiver As System.Diagnostics.Process = StartReceiver()
                                 Try
                                     Dim settings As New GpsSettingsForm
                                     settings.Show()
                                     Dim ports = settings.Gps1ComPortBox.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToList()
                                     Dim standIn As String = ports.First(Function(p) DrillingHelpers.FindPortName(p) = ReceiverPort)
                                     Dim none As String = Res("Resources", "TBt_Nee_UK")
                                     Dim other As String = ports.Where(Function(p) p <> standIn AndAlso p <> none).DefaultIfEmpty(none).First()
                                     ' The chosen receiver gets the stand-in's port at 4800, the other one another port at 9600.
                                     Dim box1 As ComboBox = If(receiverInUse = 1, settings.Gps1ComPortBox, settings.Gps2ComPortBox)
                                     Dim box2 As ComboBox = If(receiverInUse = 1, settings.Gps2ComPortBox, settings.Gps1ComPortBox)
                                     box1.SelectedItem = standIn
                                     box2.SelectedItem = other
                                     Dim baud1 As ComboBox = If(receiverInUse = 1, settings.Gps1BaudRateBox, settings.Gps2BaudRateBox)
                                     Dim baud2 As ComboBox = If(receiverInUse = 1, settings.Gps2BaudRateBox, settings.Gps1BaudRateBox)
                                     Dim inUse As CheckBox = If(receiverInUse = 1, settings.Gps1CheckBox, settings.Gps2CheckBox)
                                     Dim testButton As Button = If(receiverInUse = 1, settings.TestGps1Button, settings.TestGps2Button)
                                     baud1.SelectedItem = "4800"
                                     baud2.SelectedItem = "9600"
                                     inUse.Checked = True
                                     settings.CountryBox.SelectedItem = "Country 2"
                                     settings.GridBox.SelectedItem = "Grid 2.2"
                                     ' Testing the receiver reports that the port cannot be opened here.
                                     TestHost.Answer(DialogResult.OK)
                                     testButton.PerformClick()
                                     Assert.Contains(ReceiverPort, TestHost.Dialogs.Last())
                                     settings.Close()
                                     Assert.True(settings.IsDisposed)

                                     Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(SettingsKey())
                                         Assert.Equal(receiverInUse, CInt(key.GetValue(Res("Constants", "C_GpsGebruik"))))
                                         Assert.Equal("Grid 2.2", key.GetValue(Res("Constants", "C_GpsGrid")))
                                     End Using

                                     Dim again As New GpsSettingsForm
                                     again.Show()
                                     Assert.Equal(receiverInUse = 1, again.Gps1CheckBox.Checked)
                                     Assert.Equal(receiverInUse = 2, again.Gps2CheckBox.Checked)
                                     Assert.Equal(standIn, If(receiverInUse = 1, again.Gps1ComPortBox, again.Gps2ComPortBox).Text)
                                     Assert.Equal("4800", If(receiverInUse = 1, again.Gps1BaudRateBox, again.Gps2BaudRateBox).Text)
                                     Assert.Equal(other, If(receiverInUse = 1, again.Gps2ComPortBox, again.Gps1ComPortBox).Text)
                                     Assert.Equal("Country 2", again.CountryBox.Text)
                                     Assert.Equal("Grid 2.2", again.GridBox.Text)
                                     again.CancelMenuItem.PerformClick()

                                     ' The position screen, as the GPS screens open it.
                                     SharedState.GpsGrid = ""
                                     Dim position As New GpsPositionForm With {.blnShowOkGpsTestMessage = False}
                                     Dim seen As Integer = TestHost.Dialogs.Count
                                     TestHost.Answer(DialogResult.OK)
                                     position.Show()
                                     TestHost.Pump()
                                     Assert.Equal(seen + 1, TestHost.Dialogs.Count)
                                     Assert.Equal(ReceiverPort, My.Forms.MainForm.SerialGpsPort.PortName)
                                     Assert.Equal(4800, My.Forms.MainForm.SerialGpsPort.BaudRate)
                                     Assert.False(My.Forms.MainForm.SerialGpsPort.IsOpen)
                                     Assert.Contains(ReceiverPort, TestHost.Dialogs.Last())
                                     Assert.Equal("Grid 2.2", SharedState.GpsGrid)
                                     position.cmdCancel.PerformClick()
                                     Assert.Equal(0, TestHost.Unexpected)
                                 Finally
                                     StopReceiver(receiver)
                                 End Try
                             End Sub)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 1, test a receiver: a rate typed into the rate box that is no number (letter O for
    ''' zero) leaves the port alone and asks nothing, for either receiver, and the screen stays
    ''' usable.
    ''' </summary>
    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    Public Sub TestingAReceiverWithATypedRateThatIsNoNumberOpensNothing(ByVal receiver As Integer)
        TestHost.Run(Sub()
                         AsAfterStart()
                         WithCleanSettings(
                             Sub()
                                 Dim settings As New GpsSettingsForm
                                 settings.Show()
                                 Dim port As ComboBox = If(receiver = 1, settings.Gps1ComPortBox, settings.Gps2ComPortBox)
                                 Dim baud As ComboBox = If(receiver = 1, settings.Gps1BaudRateBox, settings.Gps2BaudRateBox)
                                 Dim testButton As Button = If(receiver = 1, settings.TestGps1Button, settings.TestGps2Button)
                                 port.Text = ReceiverPort
                                 baud.Text = "48OO"
                                 testButton.PerformClick()
                                 Assert.Empty(TestHost.Dialogs)
                                 Assert.False(My.Forms.MainForm.SerialGpsPort.IsOpen)
                                 settings.CancelMenuItem.PerformClick()
                                 Assert.True(settings.IsDisposed)
                                 Assert.Equal(0, TestHost.Unexpected)
                             End Sub)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 2: the sentences the stand-in receiver sends, handed to the position screen's
    ''' interpreter as its timer does, show the fix, the satellites and the DOP, put the position
    ''' in SharedState and let the user accept it for the calling screen.
    ''' </summary>
    <Fact>
    Public Sub PositionScreenShowsTheReceiversFixAndAcceptsIt()
        TestHost.Run(Sub()
                         AsAfterStart()
                         WithCleanSettings(
                             Sub()
                                 Dim receiver As System.Diagnostics.Process = StartReceiver()
                                 Try
                                     Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SettingsKey())
                                         key.SetValue(Res("Constants", "C_GpsGebruik"), 1)
                                         key.SetValue(Res("Constants", "C_GpsComPort"), ReceiverPort)
                                         key.SetValue(Res("Constants", "C_GpsBaudRate"), "4800")
                                         key.SetValue(Res("Constants", "C_GpsGrid"), "Grid 2.2")
                                     End Using
                                     Dim read As String = ReadReceiver()

                                     SharedState.blnLatLonAccepted = False
                                     Dim position As New GpsPositionForm With {.blnShowOkGpsTestMessage = False}
                                     TestHost.Answer(DialogResult.OK)
                                     position.Show()
                                     Dim interpreter = CType(GetType(GpsPositionForm).GetProperty("MyInterpreter", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(position), NmeaInterpreter)
                                     FeedLikeTheTimer(interpreter, read)

                                     Assert.Equal(Res("Formulieren", "Formulier_Lannevan_nummer_07"), position.lblFixObtained.Text)
                                     Assert.Equal("8", position.lblTrackedSatellites.Text)
                                     Assert.Equal(Res("Formulieren", "Formulier_Lannevan_nummer_19") & "8" & Res("Formulieren", "Formulier_Lannevan_nummer_20"), position.lblSatFixString.Text)
                                     Assert.Equal((0.9).ToString(), position.lblDopNaukeurigheid.Text)
                                     Assert.StartsWith("N", SharedState.strLatitude)
                                     Assert.StartsWith("E", SharedState.strLongitude)
                                     ' The receiver sends minutes with four decimals: 1e-4 minute is about 0.2 m.
                                     Assert.InRange(CDbl(SharedState.strLatitude.Substring(1)), 52.1551744 - 0.000002, 52.1551744 + 0.000002)
                                     Assert.InRange(CDbl(SharedState.strLongitude.Substring(1)), 5.3872062 - 0.000002, 5.3872062 + 0.000002)
                                     Assert.Equal((3.5).ToString(), SharedState.strAltitude)
                                     Assert.True(position.cmdUseGpsPositie.Visible)

                                     position.cmdUseGpsPositie.PerformClick()
                                     Assert.True(SharedState.blnLatLonAccepted)
                                     Assert.True(position.IsDisposed)
                                 Finally
                                     StopReceiver(receiver)
                                 End Try
                             End Sub)
                     End Sub)
    End Sub

#End Region

#Region "NMEA and grid rules"

    ''' <summary>
    ''' The interpreter's branches: only a sentence with the right checksum is read; RMC status A
    ''' gives the fix and position, V the loss of fix; GGA without a fix, GSA without a 2D/3D fix
    ''' and the later GSV messages of a cycle give nothing; other sentences and Nothing are refused
    ''' without an exception.
    ''' </summary>
    <Theory>
    <InlineData("GPRMC,120000.00,A,5209.3105,N,00523.2324,E,0.0,0.0,010125,,,A", "", True, "fix;position")>
    <InlineData("GPRMC,120000.00,A,5209.3105,N,00523.2324,E,0.0,0.0,010125,,,A", "bad checksum", False, "")>
    <InlineData("GPRMC,120000.00,A,5209.3105,N,00523.2324,E,0.0,0.0,010125,,,A", "cut off", False, "")>
    <InlineData("GPRMC,120000.00,V,,,,,,,010125,,,N", "", True, "lost")>
    <InlineData("GPGGA,120000.00,5209.3105,N,00523.2324,E,1,08,0.9,3.5,M,46.9,M,,", "", True, "hdop 0.9 8")>
    <InlineData("GPGGA,120000.00,,,,,0,00,,,M,,M,,", "", True, "")>
    <InlineData("GPGSA,A,3,04,05,09,12,14,17,22,24,,,,,1.8,0.9,1.5", "", True, "pdop 1.8;vdop 1.5")>
    <InlineData("GPGSA,A,1,,,,,,,,,,,,,,,", "", True, "")>
    <InlineData("GPGSV,2,1,08,04,45,120,42,05,30,200,40,09,60,300,45,12,15,045,35", "", True, "tracked 8")>
    <InlineData("GPGSV,2,2,08,14,25,090,38,17,50,250,44,22,10,330,30,24,70,010,47", "", True, "")>
    <InlineData("GPVTG,0.0,T,,M,0.0,N,0.0,K,A", "", False, "")>
    <InlineData(Nothing, "", False, "")>
    Public Sub NmeaSentencesGiveTheirEvents(ByVal body As String, ByVal damage As String, ByVal read As Boolean, ByVal expected As String)
        TestHost.Run(Sub()
                         Dim events As New List(Of String)
                         Dim interpreter As New NmeaInterpreter
                         AddHandler interpreter.FixObtained, Sub() events.Add("fix")
                         AddHandler interpreter.FixLost, Sub() events.Add("lost")
                         AddHandler interpreter.PositionReceived, Sub(lat, lon, alt) events.Add("position")
                         AddHandler interpreter.HDOPReceived, Sub(hdop, sats) events.Add("hdop " & hdop.ToString(Globalization.CultureInfo.InvariantCulture) & " " & sats)
                         AddHandler interpreter.PDOPReceived, Sub(pdop) events.Add("pdop " & pdop.ToString(Globalization.CultureInfo.InvariantCulture))
                         AddHandler interpreter.VDOPReceived, Sub(vdop) events.Add("vdop " & vdop.ToString(Globalization.CultureInfo.InvariantCulture))
                         AddHandler interpreter.TrackedSatellites, Sub(sats) events.Add("tracked " & sats)

                         Dim text As String = If(body Is Nothing, Nothing, Sentence(body))
                         If damage = "bad checksum" Then text = text.Replace("*", "*0")
                         If damage = "cut off" Then text = text.Substring(0, text.IndexOf("*") - 3)
                         Assert.Equal(read, interpreter.Parse(text))
                         Assert.Equal(expected, String.Join(";", events))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Coordinate notation: NMEA's (d)ddmm.mmmm with its hemisphere becomes the hemisphere letter
    ''' followed by decimal degrees, the form the position screen and the series store; the
    ''' altitude comes from the GGA before it.
    ''' </summary>
    <Theory>
    <InlineData("5209.3105", "N", "00523.2324", "E", 52.155175, 5.38720667)>
    <InlineData("3351.9000", "S", "15112.6000", "W", 33.865, 151.21)>
    Public Sub NmeaPositionsBecomeHemisphereAndDecimalDegrees(ByVal lat As String, ByVal ns As String, ByVal lon As String, ByVal ew As String, ByVal degLat As Double, ByVal degLon As Double)
        TestHost.Run(Sub()
                         Dim interpreter As New NmeaInterpreter
                         Dim got As String() = Nothing
                         AddHandler interpreter.PositionReceived, Sub(la, lo, alt) got = New String() {la, lo, alt}
                         interpreter.Parse(Sentence("GPGGA,120000.00," & lat & "," & ns & "," & lon & "," & ew & ",1,05,1.2,-12.4,M,46.9,M,,"))
                         interpreter.Parse(Sentence("GPRMC,120000.00,A," & lat & "," & ns & "," & lon & "," & ew & ",0.0,0.0,010125,,,A"))
                         Assert.NotNull(got)
                         Assert.Equal(ns, got(0).Substring(0, 1))
                         Assert.Equal(ew, got(1).Substring(0, 1))
                         Assert.Equal(degLat, CDbl(got(0).Substring(1)), 6)
                         Assert.Equal(degLon, CDbl(got(1).Substring(1)), 6)
                         Assert.Equal((-12.4).ToString(), got(2))
                     End Sub)
    End Sub

#End Region

#Region "Series, fixed points, calibration points"

    ''' <summary>
    ''' Job 3, as far as it runs: the series screen, opened as the tool menu opens it, gives a
    ''' project without series its series 1 and the data its first calibration point, then stops
    ''' while listing the calibration points: ParseLabCode cannot read the point's ID from the list
    ''' text through its hidden prefix and separator. The series list is never filled, so new,
    ''' select, rename, delete, points and measuring are not reached.
    ''' </summary>
    <Fact>
    Public Sub SeriesScreenStopsAtTheHiddenCalibrationListText()
        TestHost.Run(Sub()
                         AsAfterStart()
                         Dim proj As New B2B6DataProject With {.ID = 1}
                         SharedState.myB2B6Data.AddProject(proj, False)
                         Dim screen As New GpsMeasurementForm With {.curProject = proj}
                         TestHost.Answer(DialogResult.OK)
                         Dim errors = ThreadExceptions(Sub() screen.Show())

                         Assert.Equal(1, proj.GPSSeriesMeasurements.Length)
                         Assert.Equal(1, proj.GPSSeriesMeasurements(0).ID)
                         Assert.Equal("IJklocatie2", SharedState.myB2B6Data.GPSCalibrationPoints.Single().CalibrationPointName)
                         Assert.Equal("1IJklocatie2", screen.CboIJklocatie.Text)
                         Dim stop1 As Exception = errors.Single()
                         Assert.IsType(Of InvalidCastException)(stop1)
                         Assert.Contains("ParseLabCode", stop1.StackTrace)
                         Assert.Equal(0, screen.CboGpsSeriemetingID.Items.Count)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 4, as far as it runs: the fixed-point screen stops in the same way while listing the
    ''' calibration points ("id - name"), before the kinds and locations are listed.
    ''' </summary>
    <Fact>
    Public Sub FixedPointScreenStopsAtTheHiddenCalibrationListText()
        TestHost.Run(Sub()
                         AsAfterStart()
                         AddCalibrationPoint()
                         Dim proj As New B2B6DataProject With {.ID = 1}
                         SharedState.myB2B6Data.AddProject(proj, False)
                         proj.AddIndividualSample(New B2B6DataProjectIndividualSample With {.ID = 1, .SampleName = "M1"}, False)
                         Dim screen As New GpsSeriesSummaryForm With {.curProject = proj}
                         Dim errors = ThreadExceptions(Sub() screen.Show())

                         Assert.Equal("1 - Kerk", screen.IjkLocationComboBox.Text)
                         Dim stop1 As Exception = errors.Single()
                         Assert.IsType(Of InvalidCastException)(stop1)
                         Assert.Contains("ParseLabCode", stop1.StackTrace)
                         Assert.Equal(0, screen.AllLocationsListBox.Items.Count)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Jobs 5 and 6: the calibration screen shows the stored point, stores the edited name and
    ''' description with the save button and hands over to the main save, and stores them again on
    ''' closing. The notation toggle changes nothing: the screen's notation modes are hidden texts
    ''' that none of its four branches match.
    ''' </summary>
    <Fact>
    Public Sub CalibrationPointEditsAreStoredAndSaved()
        TestHost.Run(Sub()
                         AsAfterStart()
                         Dim point = AddCalibrationPoint()
                         Dim screen As New CalibrationForm
                         screen.Show()
                         Assert.Equal("Kerk", screen.PointNameTextBox.Text)
                         Assert.Equal("toren", screen.DescriptionTextBox.Text)

                         Dim mode As String = screen.ConfirmButton.Text
                         Dim latitude As String = screen.NotesTextBox.Text
                         screen.ConfirmButton.PerformClick()
                         Assert.Equal(mode, screen.ConfirmButton.Text)
                         Assert.Equal(latitude, screen.NotesTextBox.Text)

                         screen.PointNameTextBox.Text = "Kerktoren"
                         screen.DescriptionTextBox.Text = "spits"
                         SharedState.strFilespec = Path.Combine(TestHost.Folder, "data.xml")
                         TestHost.Answer(DialogResult.OK)
                         TestHost.Answer(DialogResult.OK)
                         screen.ClearMenuItem.PerformClick()
                         Assert.Equal("Kerktoren", point.CalibrationPointName)
                         Assert.Equal("spits", point.Description)
                         ' The main save runs and stops where it stops for every screen: the data
                         ' file's folder check rests on a hidden text.
                         Assert.Contains(StringDecoder2.DecodeString(490695368), TestHost.Dialogs(0))

                         screen.DescriptionTextBox.Text = "haan"
                         screen.Close()
                         Assert.True(screen.IsDisposed)
                         Assert.Equal("haan", SharedState.myB2B6Data.GPSCalibrationPoints.Single().Description)
                         Assert.Equal("N52.1551744", point.RealLattitude)
                         Assert.Equal("E5.3872062", point.RealLongitude)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 5, new and copy, as far as they run: each adds its point (new: ID max+1 with the
    ''' numbered default name; copy: ID max+1, the name made unique, the description kept), then
    ''' stops reading the ID back from the point list, whose display member is a hidden text.
    ''' </summary>
    <Theory>
    <InlineData("new")>
    <InlineData("copy")>
    Public Sub NewAndCopiedCalibrationPointsAreAddedThenTheListStops(ByVal action As String)
        TestHost.Run(Sub()
                         AsAfterStart()
                         AddCalibrationPoint()
                         Dim screen As New CalibrationForm
                         screen.Show()
                         Dim item As MenuItem = If(action = "new", screen.OpenMenuItem, screen.CopyLocationItem)
                         Assert.Throws(Of InvalidCastException)(Sub() item.PerformClick())

                         Dim points = SharedState.myB2B6Data.GPSCalibrationPoints
                         Assert.Equal(2, points.Length)
                         Assert.Equal(2, points(1).CalibrationPointId)
                         If action = "new" Then
                             Assert.Equal(StringDecoder.Decode(490695326) & "2", points(1).CalibrationPointName)
                         Else
                             Assert.StartsWith("Kerk", points(1).CalibrationPointName)
                             Assert.NotEqual("Kerk", points(1).CalibrationPointName)
                             Assert.Equal("toren", points(1).Description)
                         End If
                         Assert.Equal("Kerk", points(0).CalibrationPointName)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The calibration screen after the groundwater readings' smell box has left the shared SIP
    ''' flag set: the keyboard it opens stays open.
    ''' </summary>
    <Fact>
    Public Sub CalibrationKeyboardStaysOpenAfterTheSmellBox()
        TestHost.Run(Sub()
                         AsAfterStart()
                         AddCalibrationPoint()
                         TestHost.TapTheSmellBox()
                         ' Edit tracking on, as every screen opened earlier leaves it.
                         SharedState.blnTextBoxChanged = True
                         Dim screen As New CalibrationForm
                         screen.Show()
                         screen.LocalSip.Enabled = True
                         Assert.True(My.Forms.MainForm.SIP.Enabled)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Job 5, delete, as far as it runs: the usage check's "not used" answer is a hidden text that
    ''' the screen compares with another hidden text, so every point counts as used: the screen
    ''' reports it and keeps the point.
    ''' </summary>
    <Fact>
    Public Sub DeletingACalibrationPointStopsAtTheUsageCheck()
        TestHost.Run(Sub()
                         AsAfterStart()
                         AddCalibrationPoint()
                         Dim screen As New CalibrationForm
                         screen.Show()
                         TestHost.Answer(DialogResult.OK)
                         screen.DeleteLocationItem.PerformClick()
                         Assert.Contains(StringDecryptor.DecodeString(1261223574), TestHost.Dialogs.Single())
                         Assert.Equal("Kerk", SharedState.myB2B6Data.GPSCalibrationPoints.Single().CalibrationPointName)
                     End Sub)
    End Sub

#End Region

End Class

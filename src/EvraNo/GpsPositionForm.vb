Imports Microsoft.Win32
Imports [Shared]

Namespace EvraNo
''' <summary>
''' Holds the GPS screen. Load reads the port settings from the registry, opens the shared serial
''' port and starts a one-second timer. Each tick reads the buffered NMEA text and hands selected
''' sentences to MyInterpreter. Its events fill the labels and show the accept button once a
''' position arrives.
''' </summary>
Public Class GpsPositionForm


#Region "Declarations"
    ''' <summary>
    ''' Port name and baud rate, filled from the registry by GPSReader_ShowRMCSentence. They must be
    ''' set before Load builds the port and before each DrillingHelpers port call.
    ''' </summary>
    Dim strComPort As [String]
    Dim strBaudRate As Integer
    ''' <summary>
    ''' Last dilution-of-precision values reported by MyInterpreter. They stay 0 until the first
    ''' report, and PositionReceived treats 0 as not received.
    ''' </summary>
    Private HDOP, VDOP, PDOP As Double
    ''' <summary>
    ''' Set by the caller before the form is shown. Load passes it to TryOpenPortWithMessage,
    ''' whereas the settings and test commands always pass True.
    ''' </summary>
    Public blnShowOkGpsTestMessage As Boolean

    Public Event PositionAcceptedByUser(ByVal latitude As String, ByVal longitude As String)

    ''' <summary>
    ''' Parses the NMEA sentences the timer feeds it. Its events are handled by the MyInterpreter_
    ''' handlers at the end of this class.
    ''' </summary>
    Dim WithEvents MyInterpreter As New NmeaInterpreter
    ''' <summary>
    ''' Satellite count text from the last HDOPReceived event, empty until then. The
    ''' tracked-satellites handler reads it.
    ''' </summary>
    Dim NumberOfSatellites As String = ""
#End Region

#Region "Load, Close and Cancel"


    ''' <summary>
    ''' Order matters here. The labels are cleared first, then the registry values are read so
    ''' strComPort and strBaudRate exist before the port is built, and only then is the grid display
    ''' set from SharedState.GpsGrid.
    ''' </summary>
    Private Sub GpsPositionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor
        Call LaadScherm()
        Call LeesGPS_Comport()
        Call GPSReader_ShowRMCSentence()
        Call SchermNaarExceptie()

        ' The serial port lives on MainForm, so it is created and opened only on the
        ' first load. Later loads reuse the existing port object with its earlier settings.
        If My.Forms.MainForm.SerialGpsPort Is Nothing Then
            ' Opening com port
            Debug.WriteLine("Opening com port...")
            My.Forms.MainForm.SerialGpsPort = New IO.Ports.SerialPort()

            ' Setting properties
            My.Forms.MainForm.SerialGpsPort.BaudRate = 9600
            My.Forms.MainForm.SerialGpsPort.DataBits = 8
            My.Forms.MainForm.SerialGpsPort.DiscardNull = False
            My.Forms.MainForm.SerialGpsPort.DtrEnable = False
            My.Forms.MainForm.SerialGpsPort.Handshake = IO.Ports.Handshake.None
            My.Forms.MainForm.SerialGpsPort.Parity = IO.Ports.Parity.None
            My.Forms.MainForm.SerialGpsPort.ParityReplace = 63
            My.Forms.MainForm.SerialGpsPort.PortName = strComPort
            My.Forms.MainForm.SerialGpsPort.ReadBufferSize = strBaudRate
            My.Forms.MainForm.SerialGpsPort.ReadTimeout = -1
            My.Forms.MainForm.SerialGpsPort.ReceivedBytesThreshold = 1
            My.Forms.MainForm.SerialGpsPort.RtsEnable = False
            My.Forms.MainForm.SerialGpsPort.StopBits = IO.Ports.StopBits.One
            My.Forms.MainForm.SerialGpsPort.WriteBufferSize = 2048
            My.Forms.MainForm.SerialGpsPort.WriteTimeout = 500

            ' Openen de com-port 

            My.Forms.MainForm.SerialGpsPort.Open()


        End If
        '*** laden de gps-ontvanger
        Call DrillingHelpers.OpenGpsPort(strComPort, strBaudRate)
        ' Starts the one-second polling of the port. Within this class only Load enables the
        ' timer, so after a read error or a close, polling resumes only when the form is loaded
        ' again.
        ReadGpsComportDataTimer.Enabled = True

        Call DrillingHelpers.StopReceiver()
        Call DrillingHelpers.InitializeLicense()


        ' The command is sent only when the port test reports success.
        If DrillingHelpers.TryOpenPortWithMessage(strComPort, strBaudRate, blnShowOkGpsTestMessage) Then
            Cursor.Current = Cursors.WaitCursor
            Call DrillingHelpers.HandleCommand(My.Resources.Formulieren.Formulier_Lannevan_nummer_36)
        End If

        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu
    End Sub

    ''' <summary>
    ''' The timer is stopped before the receiver is reset, so no tick reads the port during the
    ''' reset.
    ''' </summary>
    Private Sub GpsPositionForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Cursor.Current = Cursors.WaitCursor

        '*** stopzetten van de timer
        ReadGpsComportDataTimer.Enabled = False
        Call DrillingHelpers.ResetReceiver()
        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Close()
        Me.Menu = Me.MainMenu

    End Sub
#End Region

#Region "Change Form"
    ''' <summary>
    ''' After the settings dialog closes, the screen and registry values are reloaded and the port
    ''' is opened with the new settings. The test message is always shown here, and the timer is
    ''' left as it was.
    ''' </summary>
    Private Sub cmdGpsSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGpsSettings.Click

        Cursor.Current = Cursors.WaitCursor
        Using frmGpsSettings As New GpsSettingsForm()
            frmGpsSettings.ShowDialog()
        End Using
        Call LaadScherm()
        Call GPSReader_ShowRMCSentence()
        Call SchermNaarExceptie()
        Call DrillingHelpers.InitializeLicense()
        Call DrillingHelpers.OpenGpsPort(strComPort, strBaudRate)
        If DrillingHelpers.TryOpenPortWithMessage(strComPort, strBaudRate, True) Then
            Cursor.Current = Cursors.WaitCursor
            Call DrillingHelpers.HandleCommand("")
        End If

        Cursor.Current = Cursors.Default
        Me.Menu = Me.MainMenu

    End Sub

    ''' <summary>
    ''' Runs the port test with its message always shown; the returned result is ignored.
    ''' </summary>
    Private Sub cmdTestGpsOntvanger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestGpsOntvanger.Click

        DrillingHelpers.TryOpenPortWithMessage(strComPort, strBaudRate, True)

        Me.Menu = Me.MainMenu
    End Sub

    ''' <summary>
    ''' Marks the position as accepted in SharedState and closes. The coordinates were already
    ''' written to SharedState by PositionReceived, and this button is visible only after such a
    ''' position.
    ''' </summary>
    Private Sub cmdUseGpsPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUseGpsPositie.Click

        SharedState.blnLatLonAccepted = True
        Close()
        Me.Menu = Me.MainMenu
    End Sub
#End Region

#Region "Routines"
    Private Sub LeesGPS_Comport()

        If DrillingHelpers.DoesConfigFileExist() Then
        End If
    End Sub


    ''' <summary>
    ''' Puts the screen in its no-position state: values empty, grid and easting/northing rows
    ''' hidden, and the accept button hidden until a position is received.
    ''' </summary>
    Private Sub LaadScherm()

        lblProgress.Text = "Melding..."
        lblNaukeurigheid.Text = ""
        lblLatitude.Text = ""
        lblLongitude.Text = ""
        lblGrid.Text = ""
        lblEasting.Text = ""
        lblNorting.Text = ""

        lblGrid.Visible = False
        lblGrid.Visible = False
        lblTitelEasting.Visible = False
        lblEasting.Visible = False
        lblTitelNorthing.Visible = False
        lblNorting.Visible = False
        lblTrackedSatellites.Visible = False
        lblDopNaukeurigheid.Text = ""
        cmdUseGpsPositie.Visible = False

    End Sub

    ''' <summary>
    ''' Reads the receiver mode and, for mode 1 or 2, the matching port name and baud rate from the
    ''' registry. If no usable setting is found, the settings dialog is shown once and the values
    ''' are read again. The grid name is also copied into SharedState.GpsGrid.
    ''' </summary>
    Private Sub GPSReader_ShowRMCSentence()

        '**reads individual serial com registry values
        Dim GPSRegskey As RegistryKey
        GPSRegskey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(My.Resources.Constants.C_GpsRegistrykey, True)
        Dim mykey As Microsoft.Win32.RegistryKey
        mykey = GPSRegskey.CreateSubKey(My.Resources.Constants.C_GpsSubkey)

        '**  Opening subkey: the key GpsSettingsForm saves to
        Dim oReg As RegistryKey
        oReg = mykey

        Dim strGebruik As Integer

        ' A missing value comes back as Nothing, which converts to 0 for this Integer and so leads
        ' to the settings dialog below.
        strGebruik = oReg.GetValue(My.Resources.Constants.C_GpsGebruik)
        ' From here to the end of the sub, any runtime error is skipped and the next statement
        ' runs. A missing port or baud value therefore leaves the field at its previous value
        ' instead of stopping the load.
        On Error Resume Next

        If strGebruik = 1 Then
            strComPort = oReg.GetValue(My.Resources.Constants.C_GpsComPort).ToString
            strBaudRate = CInt(oReg.GetValue(My.Resources.Constants.C_GpsBaudRate))

        End If

        If strGebruik = 2 Then
            strComPort = oReg.GetValue(My.Resources.Constants.C_BluetoothComPort).ToString
            strBaudRate = CInt(oReg.GetValue(My.Resources.Constants.C_BluetoothBaudRate))

        End If
        ' Or evaluates all three tests. For example, mode 1 with a stored baud rate of 0 still
        ' opens the settings dialog.
        If strGebruik = 0 Or strComPort = My.Resources.Constants.C_lblGeen Or strBaudRate = 0 Then

            Using frmGpsSettings As New GpsSettingsForm()
                frmGpsSettings.ShowDialog()
            End Using
            ' The values are read again only this once. If the mode is still 0 after the dialog,
            ' the port fields keep what they held before.
            strGebruik = oReg.GetValue(My.Resources.Constants.C_GpsGebruik)

            If strGebruik = 1 Then
                strComPort = oReg.GetValue(My.Resources.Constants.C_GpsComPort).ToString
                strBaudRate = CInt(oReg.GetValue(My.Resources.Constants.C_GpsBaudRate))

            End If

            If strGebruik = 2 Then
                strComPort = oReg.GetValue(My.Resources.Constants.C_BluetoothComPort).ToString
                strBaudRate = CInt(oReg.GetValue(My.Resources.Constants.C_BluetoothBaudRate))

            End If


        End If

        ' The grid name is read whatever the mode is. SchermNaarExceptie uses it to decide whether
        ' easting and northing are shown.
        SharedState.GpsGrid = oReg.GetValue(My.Resources.Constants.C_GpsGrid).ToString


        GPSRegskey.Close()
        oReg.Close()

    End Sub

    ''' <summary>
    ''' Shows the grid name and decides whether the easting/northing rows are visible, based on the
    ''' first seven characters of SharedState.GpsGrid.
    ''' </summary>
    Private Sub SchermNaarExceptie()
        lblGrid.Text = "" & SharedState.GpsGrid

        ' Mid takes the first seven characters; a shorter grid name is compared whole.
        If Mid(SharedState.GpsGrid, 1, 7) = My.Resources.Constants.C_formulier_rds_vlaanderen_taal_1 Then
            ' The full name is compared with one built from two constants, with SharedState.Rds
            ' between them. Only an exact match takes the hiding branch.
            If SharedState.GpsGrid <> My.Resources.Constants.C_Belgische & SharedState.Rds & My.Resources.Constants.C_welhaven_Vlaanderen_UTM_Belgische Then
                lblGrid.Visible = True
                lblGrid.Visible = True
                lblTitelEasting.Visible = True
                lblEasting.Visible = True
                lblTitelNorthing.Visible = True
                lblNorting.Visible = True
                lblTitelEasting.Text = ""
                lblTitelNorthing.Text = ""
            Else
                lblGrid.Visible = False
                lblGrid.Visible = False
                lblTitelEasting.Visible = False
                lblEasting.Visible = False
                lblTitelNorthing.Visible = False
                lblNorting.Visible = False
            End If
        End If

        ' This runs after the check above. Any grid name whose first seven characters are
        ' non-empty therefore ends with the rows visible, while an empty name leaves them hidden
        ' as LaadScherm set them.
        If Mid(SharedState.GpsGrid, 1, 7) <> "" Then
            lblGrid.Visible = True
            lblGrid.Visible = True
            lblTitelEasting.Visible = True
            lblEasting.Visible = True
            lblTitelNorthing.Visible = True
            lblNorting.Visible = True
            lblTitelEasting.Text = ""
            lblTitelNorthing.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Runs every second while enabled. Each tick extends the progress text, reads everything
    ''' buffered on the port, splits it into sentences and passes at most one sentence of each of
    ''' four kinds to MyInterpreter.
    ''' </summary>
    Private Sub ReadGpsComportDataTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadGpsComportDataTimer.Tick

        ' One piece is appended per tick. When the text equals the Formulier_Lannevan_nummer_08
        ' resource, it first starts again from Formulier_Lannevan_nummer_31.
        If lblProgress.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_08 Then
            lblProgress.Text = (My.Resources.Formulieren.Formulier_Lannevan_nummer_31)
        End If
        lblProgress.Text &= My.Resources.Formulieren.Formulier_Lannevan_nummer_32
        '   Read incoming data from the GPS receiver.
        If My.Forms.MainForm.SerialGpsPort.IsOpen Then
            Try
                ' ReadExisting removes the returned text from the receive buffer, so each
                ' character is handled in one tick only. A sentence cut off at the end of a read
                ' arrives as pieces in two ticks.
                Dim strRawData As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
                Dim arrGPSBuffer() As String
                arrGPSBuffer = Split(strRawData, My.Resources.Formulieren.Formulier_Lannevan_nummer_30)

                Dim intBufferlenght As Integer


                ' Keeps at most 11 pieces. For example, 25 pieces (UBound 24) are cut back to
                ' indices 0 to 10, and the rest of that read is dropped.
                If UBound(arrGPSBuffer) > 10 Then
                    ReDim Preserve arrGPSBuffer(10)
                End If
                intBufferlenght = 0

                ' A read that yields a single piece, with no separator in it, is not parsed at
                ' all.
                If arrGPSBuffer.Length > 1 Then
                    Dim FoundGpRMC As Boolean = False
                    Dim FoundGpGGA As Boolean = False
                    Dim foundGPGSA As Boolean = False
                    Dim foundGPGSV As Boolean = False

                    For intBufferlenght = 0 To arrGPSBuffer.Length - 1
                        '  decode the NMEA Message and parse the data
                        If Not FoundGpRMC And Mid(arrGPSBuffer(intBufferlenght), 1, 5) = My.Resources.Nmea.C_FoundRMC Then
                            MyInterpreter.Parse(arrGPSBuffer(intBufferlenght))
                            FoundGpRMC = True
                        End If

                        If Not FoundGpGGA And Mid(arrGPSBuffer(intBufferlenght), 1, 5) = My.Resources.Nmea.C_FoundGGA Then
                            MyInterpreter.Parse(arrGPSBuffer(intBufferlenght))
                            FoundGpGGA = True
                        End If
                        If Not foundGPGSA And Mid(arrGPSBuffer(intBufferlenght), 1, 5) = My.Resources.Nmea.C_FoundGPGSA Then
                            MyInterpreter.Parse(arrGPSBuffer(intBufferlenght))
                            foundGPGSA = True
                        End If
                        If Not foundGPGSV And Mid(arrGPSBuffer(intBufferlenght), 1, 5) = My.Resources.Nmea.C_FoundGPGSV Then
                            MyInterpreter.Parse(arrGPSBuffer(intBufferlenght))
                            foundGPGSV = True
                        End If


                        ' Stops scanning as soon as all four kinds have been parsed in this read.
                        If FoundGpRMC And FoundGpGGA And foundGPGSA And foundGPGSV Then
                            Exit For
                        End If
                    Next


                End If


            Catch e1 As Exception
                ' Any failure while reading or parsing shows the error texts, hides the accept
                ' button, stops the timer and closes the shared port. Only Load enables the timer
                ' again.
                lblProgress.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_11
                lblLatitude.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_12
                lblLongitude.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_13

                cmdUseGpsPositie.Visible = False

                lblNaukeurigheid.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_03
                lblEasting.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_02
                lblNorting.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_00
                lblTrackedSatellites.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_33
                lblDopNaukeurigheid.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_01
                Debug.WriteLine(My.Resources.Formulieren.Formulier_Lannevan_nummer_29)
                ReadGpsComportDataTimer.Enabled = False

                ' Exception: Close the Com Port.

                My.Forms.MainForm.SerialGpsPort.Close()

            End Try
        Else
            ' When the port is not open, only the status texts change and the timer keeps polling.
            lblProgress.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_04
            lblLatitude.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_05
            lblLongitude.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_06
        End If
    End Sub

    ''' <summary>
    ''' Shows the tracked count and a fix text built around NumberOfSatellites, which comes from the
    ''' latest HDOPReceived event. Before one has arrived, the Formulier_Lannevan_nummer_02 text is
    ''' shown instead.
    ''' </summary>
    Private Sub MyInterpreter_TrackedSatellitesEvent(ByVal TrackedSatellites As System.String) Handles MyInterpreter.TrackedSatellites

        lblTrackedSatellites.Visible = True
        lblTrackedSatellites.Text = TrackedSatellites
        If NumberOfSatellites <> "" Then
            lblSatFixString.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_19 + NumberOfSatellites + My.Resources.Formulieren.Formulier_Lannevan_nummer_20
        Else
            lblSatFixString.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_02

        End If

    End Sub
    Private Sub MyInterpreter_HDOPReceived(ByVal NewHDOP As Double, ByVal satellites As String) Handles MyInterpreter.HDOPReceived

        ' Negative values are ignored and the previous HDOP is kept, but 0 is stored. The
        ' satellite count is always replaced.
        If NewHDOP >= 0 Then
            HDOP = NewHDOP
        End If
        NumberOfSatellites = satellites

    End Sub


    Private Sub MyInterpreter_PDOPReceived(ByVal NewPDOP As Double) Handles MyInterpreter.PDOPReceived
        PDOP = NewPDOP
    End Sub

    Private Sub MyInterpreter_VDOPReceived(ByVal NewVDOP As Double) Handles MyInterpreter.VDOPReceived
        VDOP = NewVDOP
    End Sub

    ''' <summary>
    ''' Clears every position and quality field and hides the accept button, so a stale position
    ''' cannot be accepted. The beep sounds unless the latitude label already holds the
    ''' Formulier_Lannevan_nummer_37 text.
    ''' </summary>
    Private Sub MyInterpreter_FixLost() Handles MyInterpreter.FixLost
        lblNaukeurigheid.Text = ""
        If lblLatitude.Text <> My.Resources.Formulieren.Formulier_Lannevan_nummer_37 Then
            DrillingHelpers.MessageBeep(1)
        End If
        lblLatitude.Text = ""
        lblLongitude.Text = ""
        lblEasting.Text = ""
        lblNorting.Text = ""
        lblTrackedSatellites.Text = ""
        lblSatFixString.Text = ""
        lblDopNaukeurigheid.Text = ""
        cmdUseGpsPositie.Visible = False
        lblFixObtained.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_05

    End Sub

    Private Sub MyInterpreter_FixObtained() Handles MyInterpreter.FixObtained
        lblFixObtained.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_07

    End Sub

    ''' <summary>
    ''' Stores the raw coordinates in SharedState, formats them for display, converts them to the
    ''' configured grid and then lets the user accept the position.
    ''' </summary>
    Private Sub MyInterpreter_PositionReceived(ByVal Latitude As String, ByVal Longitude As String, _
                     ByVal Altitude As String) Handles MyInterpreter.PositionReceived

        ' Beeps on the first position after the screen was cleared, since LaadScherm and FixLost
        ' both empty the latitude label.
        If lblLatitude.Text = "" Then
            DrillingHelpers.MessageBeep(16)
        End If

        '***** bepaling van de gps fix
        '   PDOP: below 1 = & Circle - ideal; below 2 = excellent; below 5 = good; below 10 = moderate; below 20 = fair
        '       From the USGPS site: 
        '   First, start with an open sky and take a look at what the PDOP value is. A PDOP reading 
        '   that is fairly low tells you that the equipment is reading your location with more 
        '   accuracy. A PDOP value that increases will make your readings 
        '   (lat/long and altitude) less accurate, typically resulting in a much wider "circle of 
        '   error". 
        '   Here are some general guidelines that you can follow when detemining what "scope of 
        '   data" you would like your equipment have when reading locational points : 
        '   DOP values 
        '
        '   range: Rating: Description 
        '   1 = Ideal = This is the highest possible confidence level to be used for applications 
        '   demanding the highest possible precision at all times. 
        '   2-3 = Excellent = At this confidence level, positional measurements are considered 
        '   accurate enough to meet all but the most sensitive applications. 
        '   4-6 = Good = Represents a level that marks the minimum appropriate for making 
        '   business decisions. Positional measurements could be used to make reliable in-route 
        '   navigation suggestions to the user. 
        '   7-8 = Moderate = Positional measurements could be used for calculations, but the fix 
        '   quality could still be improved. A more open view of the sky is recommended. 
        '   9-20 = Fair = Represents a low confidence level. Positional measurements should be 
        '   discarded or used only to indicate a very rough estimate of the current location.
        If HDOP < 2 Then
            lblNaukeurigheid.Text = ""
        End If
        If HDOP >= 2 And HDOP < 4 Then
            lblNaukeurigheid.Text = ""
        End If
        If HDOP >= 4 And HDOP < 7 Then
            lblNaukeurigheid.Text = ""
        End If
        If HDOP >= 7 And HDOP < 9 Then
            lblNaukeurigheid.Text = ""
        End If
        If HDOP >= 9 And HDOP < 21 Then
            lblNaukeurigheid.Text = ""
        End If
        If HDOP >= 21 Or HDOP = 0 Then
            lblNaukeurigheid.Text = ""
        End If

        ' With a config file, the label shows HDOP, VDOP, PDOP and their product. Without one, it
        ' shows HDOP alone.
        If DrillingHelpers.DoesConfigFileExist() Then
            If HDOP > 0 Then
                lblDopNaukeurigheid.Text = HDOP.ToString

            Else
                lblDopNaukeurigheid.Text = My.Resources.Formulieren.Formulier_Lannevan_nummer_23

            End If

            lblDopNaukeurigheid.Text &= My.Resources.Formulieren.Formulier_Lannevan_nummer_24 & If(VDOP > 0, VDOP.ToString, "")
            lblDopNaukeurigheid.Text &= My.Resources.Formulieren.Formulier_Lannevan_nummer_25 & If(PDOP > 0, PDOP.ToString, "")

            ' The product is appended only when all three values are non-zero. For example, HDOP
            ' 1.2, VDOP 2 and PDOP 2.5 append 6, formatted by CStr in the current culture.
            If HDOP = 0 Or VDOP = 0 Or PDOP = 0 Then
                lblDopNaukeurigheid.Text &= ""
            Else
                lblDopNaukeurigheid.Text &= "" & CStr(HDOP * VDOP * PDOP)
            End If
        Else
            ' An HDOP of 0, meaning none has been received yet, leaves the label empty.
            lblDopNaukeurigheid.Text = "" & If(HDOP = 0, "", HDOP.ToString)
        End If

        ' The strings are kept in SharedState exactly as received; only the labels get the
        ' formatted form.
        SharedState.strLatitude = Latitude
        SharedState.strLongitude = Longitude
        SharedState.strAltitude = Altitude
        ' Builds the first character, then ExtractIdentifier of the rest, then SharedState.Rds,
        ' then ExtractSegment of the rest with argument 6, then an apostrophe (Chr(39)).
        ' Substring(1) needs a string of at least one character.
        lblLatitude.Text = Mid(Latitude, 1, 1) & DrillingHelpers.ExtractIdentifier(Latitude.Substring(1)) & SharedState.Rds & _
            DrillingHelpers.ExtractSegment(Latitude.Substring(1), 6) & Chr(39)
        lblLongitude.Text = Mid(Longitude, 1, 1) & DrillingHelpers.ExtractIdentifier(Longitude.Substring(1)) & SharedState.Rds & _
            DrillingHelpers.ExtractSegment(Longitude.Substring(1), 6) & Chr(39)
        ' Easting and northing are read from SharedState only after this call with the same
        ' coordinates and grid, so the two label lines must stay below it.
        DrillingHelpers.ConvertCoordinates(Latitude, Longitude, SharedState.GpsGrid)

        lblEasting.Text = SharedState.strEasting
        lblNorting.Text = SharedState.strNorthing

        ' The accept button becomes visible only here. FixLost, LaadScherm and a read error hide
        ' it again.
        cmdUseGpsPositie.Visible = True

    End Sub

#End Region

End Class
End Namespace

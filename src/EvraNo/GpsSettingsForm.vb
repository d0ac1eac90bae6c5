Imports Microsoft.Win32
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports [Shared]

Namespace EvraNo
    ''' <summary>
    ''' A settings dialog whose state lives in the combo boxes and check boxes while it is open;
    ''' Load fills them with defaults and then overlays stored registry values, the Search button
    ''' probes serial ports and overwrites them, and Closing validates them and writes them back to
    ''' the registry unless Cancel was chosen.
    ''' </summary>
    Public Class GpsSettingsForm

#Region "Declarations"

        ''' <summary>
        ''' Ports that answered at 4800 baud during the last search; stays Nothing until the first
        ''' one answers and is reset to Nothing at the start of every search.
        ''' </summary>
        Dim strGpsPorts() As String
        ''' <summary>
        ''' Set only by the Cancel menu item, so that Closing skips both validation and saving and
        ''' the registry keeps its previous values.
        ''' </summary>
        Dim blnFormLoadCancel As Boolean = False

#End Region

        Sub New()

            ' Deze aanroep is vereist door de ontwerper.
            InitializeComponent()

            ' Voeg initialisatiecode toe na de aanroep van InitializeComponent().

        End Sub

#Region "Form Events"

        ''' <summary>
        ''' The order matters: FillComboBoxes must run before RegGPSSettings, because the registry
        ''' values are written over the defaults the boxes were just given, and any value missing
        ''' from the registry leaves its default in place.
        ''' </summary>
        Private Sub frmInstellingen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' The hourglass will probably be running already from last form's launch,
            ' But in case it's not...
            Cursor.Current = Cursors.WaitCursor

            ' Users manually setting options with the combo boxes shouldn't trigger our
            ' combobox events, so set the combobox change flag to False for now
            SharedState.blnComboBoxChanged = False

            ' Disable the extra settings when there is no configuration file
            SetMoreSettingsMenu()

            ' Prepare combo boxes
            FillComboBoxes()

            ' Refresh GPS settings stored in registry that may override GPS settings in combo boxes
            RegGPSSettings()

            ' The Search button starts hidden in the designer and is shown only when the
            ' configuration file exists, so without it the user can only pick ports and rates by
            ' hand.
            If DrillingHelpers.DoesConfigFileExist() Then
                SearchGpsButton.Visible = True
            End If

            Cursor.Current = Cursors.Default

            ' Okay, user's on his/her own now.
            SharedState.blnComboBoxChanged = True

            Menu = mnuMain

        End Sub

        Private Sub frmInstellingen_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

            ' Cancel sets this flag before calling Close, so a cancelled dialog is closed without
            ' any prompt and without touching the registry.
            If Not blnFormLoadCancel Then

                ' ValidateGPSSettings may show a message box and move focus to the offending box
                ' before it returns False.
                If ValidateGPSSettings() Then

                    ' Gather together all the selected data and save it in the registry
                    Cursor.Current = Cursors.WaitCursor
                    SaveGPSSettings()
                    Cursor.Current = Cursors.Default

                Else

                    ' Keeps the form open so the user can correct the setting that failed
                    ' validation.
                    e.Cancel = True

                End If
            End If
            Menu = mnuMain
        End Sub

        ''' <summary>
        ''' The flag must be set before Close, because Close raises Closing synchronously and that
        ''' handler reads it.
        ''' </summary>
        Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelMenuItem.Click
            blnFormLoadCancel = True
            Close()
            Menu = mnuMain
        End Sub


        ''' <summary>
        ''' Runs the whole search on the UI thread; the form does not respond until it finishes.
        ''' </summary>
        Private Sub cmdZoekGPSOntvangers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchGpsButton.Click
            RefreshGPSSettings()
            Menu = mnuMain
        End Sub

#End Region

        ''' <summary>
        ''' The two check boxes are kept mutually exclusive: checking one clears the other, and that
        ''' clear re-enters the other handler, which does nothing because its box is now unchecked.
        ''' At most one receiver is therefore ever checked.
        ''' </summary>
        Private Sub chkGpsOntvanger2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gps2CheckBox.CheckStateChanged
            If Gps2CheckBox.Checked Then
                Gps1CheckBox.Checked = False
            End If
            Menu = mnuMain
        End Sub

        Private Sub chkGpsOntvanger1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gps1CheckBox.CheckStateChanged
            If Gps1CheckBox.Checked Then
                Gps2CheckBox.Checked = False
            End If
            Menu = mnuMain
        End Sub


        ''' <summary>
        ''' The test runs only when both the port and the rate are real choices; the TBt_Nee_UK
        ''' entry in either box means nothing is selected.
        ''' </summary>
        Private Sub cmdTestGpsOntvanger2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestGps2Button.Click

            If Gps2ComPortBox.Text <> My.Resources.TBt_Nee_UK And Gps2BaudRateBox.Text <> My.Resources.TBt_Nee_UK Then

                ' The guard above has excluded the TBt_Nee_UK entry; text typed by the user into
                ' the box is only used when it parses as a whole number.
                Dim iBaud2 As Integer
                If Integer.TryParse(Gps2BaudRateBox.Text, iBaud2) Then
                    DrillingHelpers.TryOpenPortWithMessage(DrillingHelpers.FindPortName(Gps2ComPortBox.Text), iBaud2, True)
                End If

            End If

            Menu = mnuMain
        End Sub

        Private Sub cmdTestGpsOntvanger1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestGps1Button.Click

            If Gps1ComPortBox.Text <> My.Resources.TBt_Nee_UK And Gps1BaudRateBox.Text <> My.Resources.TBt_Nee_UK Then

                ' As for receiver 2, typed text is only used when it parses as a whole number.
                Dim iBaud1 As Integer
                If Integer.TryParse(Gps1BaudRateBox.Text, iBaud1) Then
                    DrillingHelpers.TryOpenPortWithMessage(DrillingHelpers.FindPortName(Gps1ComPortBox.Text), iBaud1, True)
                End If
                ' Only the receiver 1 test follows the port test with ResetReceiver; the receiver
                ' 2 test stops after opening the port.
                DrillingHelpers.ResetReceiver()

            End If

            Menu = mnuMain

        End Sub


        ''' <summary>
        ''' Rebuilds the grid list for the new country, but ComboBoxLand does that only while
        ''' SharedState.blnComboBoxChanged is True.
        ''' </summary>
        Private Sub cboLand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountryBox.SelectedIndexChanged
            ComboBoxLand()
            Menu = mnuMain
        End Sub

        ''' <summary>
        ''' The items under More Settings send commands to the receiver through DrillingHelpers;
        ''' SetMoreSettingsMenu disables the whole submenu when the configuration file is missing,
        ''' so these handlers can only run when it exists.
        ''' </summary>
        Private Sub RestoreFactorySettingsMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreFactorySettingsMenuItem.Click
            DrillingHelpers.SendCommand()
        End Sub

        Private Sub StaticNavigationOnMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StaticNavigationOnMenuItem.Click
            DrillingHelpers.HandleCommand("STATIC_NAVIGATION_ON")
        End Sub

        Private Sub StaticNavigationOffMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StaticNavigationOffMenuItem.Click
            DrillingHelpers.HandleCommand("STATIC_NAVIGATION_OFF")
        End Sub

        Private Sub WaasOnMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaasOnMenuItem.Click
            DrillingHelpers.SendTextCommand("WAAS_ON")
        End Sub

        Private Sub WaasOffMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaasOffMenuItem.Click
            DrillingHelpers.SendTextCommand("WAAS_OFF")
        End Sub


#Region "Sub's"

        ''' <summary>
        ''' Besides disabling the submenu, its caption is replaced by the TBt_Nee_UK text so the
        ''' user sees why it is unavailable.
        ''' </summary>
        Private Sub SetMoreSettingsMenu()

            If Not DrillingHelpers.DoesConfigFileExist() Then
                MoreSettingsMenuItem.Enabled = False
                MoreSettingsMenuItem.Text = My.Resources.TBt_Nee_UK
            End If

        End Sub

        ''' <summary>
        ''' Fills every list from scratch with Items.Add and is meant to run once per form instance;
        ''' calling it again would append duplicate entries.
        ''' </summary>
        Private Sub FillComboBoxes()

            ' Kept False while the lists are filled so that selecting the default country does not
            ' trigger a rebuild of the grid list through ComboBoxLand; it is set back to True at
            ' the end.
            SharedState.blnComboBoxChanged = False

            ' ScanComPorts fills SharedState.arrComports, a two-dimensional array whose second
            ' index runs over the ports found; row 1 holds the text shown in the port boxes.
            DrillingHelpers.ScanComPorts()

            ' Vul de poorten.
            For i As Integer = 0 To UBound(SharedState.arrComports, 2)

                ' Both receivers are offered the same port list; nothing stops the user from
                ' choosing the same port for both.
                Gps1ComPortBox.Items.Add(SharedState.arrComports(1, i))
                Gps2ComPortBox.Items.Add(SharedState.arrComports(1, i))

            Next i

            ' Zet de eerste waarde op niet-aangesloten.
            Gps1ComPortBox.Items.Add(My.Resources.TBt_Nee_UK)
            ' The TBt_Nee_UK entry is added last and selected, so every box starts with "nothing
            ' selected"; ValidateGPSSettings, SaveGPSSettings and the test buttons all compare
            ' against this same entry.
            Gps1ComPortBox.SelectedText = My.Resources.TBt_Nee_UK
            Gps2ComPortBox.Items.Add(My.Resources.TBt_Nee_UK)
            Gps2ComPortBox.SelectedText = My.Resources.TBt_Nee_UK

            ' Vul de baud rates in.
            Gps1BaudRateBox.Items.Add("2400")
            ' The manual list offers nine rates, while the search in RefreshGPSSettings probes
            ' only seven of them and never tries 2400 or 14400.
            Gps1BaudRateBox.Items.Add("4800")
            Gps1BaudRateBox.Items.Add("9600")
            Gps1BaudRateBox.Items.Add("14400")
            Gps1BaudRateBox.Items.Add("19200")
            Gps1BaudRateBox.Items.Add("28800")
            Gps1BaudRateBox.Items.Add("33600")
            Gps1BaudRateBox.Items.Add("57600")
            Gps1BaudRateBox.Items.Add("115200")
            Gps1BaudRateBox.Items.Add(My.Resources.TBt_Nee_UK)
            Gps1BaudRateBox.SelectedText = My.Resources.TBt_Nee_UK

            Gps2BaudRateBox.Items.Add("2400")
            Gps2BaudRateBox.Items.Add("4800")
            Gps2BaudRateBox.Items.Add("9600")
            Gps2BaudRateBox.Items.Add("14400")
            Gps2BaudRateBox.Items.Add("19200")
            Gps2BaudRateBox.Items.Add("28800")
            Gps2BaudRateBox.Items.Add("33600")
            Gps2BaudRateBox.Items.Add("57600")
            Gps2BaudRateBox.Items.Add("115200")
            Gps2BaudRateBox.Items.Add(My.Resources.TBt_Nee_UK)
            Gps2BaudRateBox.SelectedText = My.Resources.TBt_Nee_UK

            'Set GPS receiver Country
            CountryBox.Items.Add(My.Resources.TBt_Nederland)
            CountryBox.Items.Add("Country 2")
            CountryBox.Items.Add("Country 3")
            CountryBox.Items.Add("Country 4")
            CountryBox.Items.Add("Country 5")
            CountryBox.Items.Add("Country 6")
            CountryBox.Items.Add("Country 7")
            CountryBox.Items.Add("Country 8")
            CountryBox.Items.Add("Country 9")
            CountryBox.Items.Add("Country 10")
            CountryBox.Items.Add("Country 11")
            CountryBox.Items.Add("Country 12")
            CountryBox.Items.Add("Country 13")
            CountryBox.Items.Add("Country 14")
            CountryBox.Items.Add("Country 15")
            CountryBox.Items.Add("Country 16")
            CountryBox.Items.Add("Country 17")
            CountryBox.Items.Add("Country 18")
            CountryBox.Items.Add("Country 19")
            ' The first country is the default, and its grid list is filled just below by hand
            ' because ComboBoxLand is blocked by the flag at this point.
            CountryBox.SelectedItem = My.Resources.TBt_Nederland

            ' Fill the grids of the default country
            GridBox.Items.Add("Grid 1.1" & SharedState.Rds & "0")
            GridBox.Items.Add("Grid 1.2" & SharedState.Rds & "0")
            GridBox.Items.Add("Grid 1.3")
            GridBox.Items.Add("Grid 1.4")
            GridBox.Items.Add("Grid 1.5")
            GridBox.Items.Add("Grid 1.6")
            GridBox.Items.Add("Grid 1.7")
            ' This string must be built exactly like the first entry above (and like the first
            ' entry in ComboBoxLand), otherwise SelectedItem matches nothing and no grid is
            ' selected.
            GridBox.SelectedItem = "Grid 1.1" & SharedState.Rds & "0"

            ' From here on, a country change made by the user rebuilds the grid list.
            SharedState.blnComboBoxChanged = True

        End Sub

        ''' <summary>
        ''' Checks run in a fixed order and stop at the first failure, so the user sees at most one
        ''' message per attempt to close.
        ''' </summary>
        Private Function ValidateGPSSettings() As Boolean

            Dim eindwaarde As Boolean
            Dim iAntwoord As Double

            eindwaarde = True

            If eindwaarde Then

                ' Neither receiver is checked: if any of the four boxes still holds a real value,
                ' the user is asked whether to continue; if all four hold TBt_Nee_UK, the form
                ' closes without asking.
                If Not Gps1CheckBox.Checked And Not Gps2CheckBox.Checked Then

                    If Not (Gps1ComPortBox.Text = My.Resources.TBt_Nee_UK) Or Not (Gps1BaudRateBox.Text = My.Resources.TBt_Nee_UK) Or Not (Gps2ComPortBox.Text = My.Resources.TBt_Nee_UK) Or Not (Gps2BaudRateBox.Text = My.Resources.TBt_Nee_UK) Then

                        ' Ask whether the user wants to continue without a selected receiver
                        iAntwoord = DrillingHelpers.CloseMessagePanel(Me, My.Resources.lblGpsContinueDefault, "YesNoCancel", SharedState.strDialogTitle)

                        ' Only Yes lets the close go ahead; No or Cancel keeps the form open.
                        If iAntwoord = MsgBoxResult.Cancel Or iAntwoord = MsgBoxResult.No Then
                            eindwaarde = False
                        End If

                    End If

                End If

            End If

            If eindwaarde Then
                ' A checked receiver needs both a port and a rate. For example, with receiver 1
                ' checked, port COM2 and rate TBt_Nee_UK, the port check passes and the next check
                ' fails and focuses the rate box.
                If Gps1CheckBox.Checked And Gps1ComPortBox.Text = My.Resources.TBt_Nee_UK Then
                    MsgBox(My.Resources.lblGpsComPoortKiezen, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Gps1ComPortBox.Focus()
                    eindwaarde = False
                End If
            End If

            If eindwaarde Then
                If Gps1CheckBox.Checked And Gps1BaudRateBox.Text = My.Resources.TBt_Nee_UK Then
                    MsgBox(My.Resources.lblGpsBaudrateNeeded, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Gps1BaudRateBox.Focus()
                    eindwaarde = False
                End If
            End If

            If eindwaarde Then
                If Gps2CheckBox.Checked And Gps2ComPortBox.Text = My.Resources.TBt_Nee_UK Then
                    MsgBox(My.Resources.lblGpsComPoortKiezen, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Gps2ComPortBox.Focus()
                    eindwaarde = False
                End If
            End If

            If eindwaarde Then
                If Gps2CheckBox.Checked And Gps2BaudRateBox.Text = My.Resources.TBt_Nee_UK Then
                    MsgBox(My.Resources.lblGpsBaudrateNeeded, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Gps2BaudRateBox.Focus()
                    eindwaarde = False
                End If
            End If

            ' True means the settings may be saved; Closing relies on this to choose between
            ' saving and cancelling the close.
            Return eindwaarde

        End Function

        ''' <summary>
        ''' Works in two passes: first every port whose name contains lblCOM is opened at 4800 baud
        ''' to collect candidate ports, then each candidate is tried at seven rates and the incoming
        ''' data is inspected for a matching sentence. The first port that matches becomes receiver
        ''' 1 and the next different one becomes receiver 2.
        ''' </summary>
        Private Sub RefreshGPSSettings()

            ' All set? Then, I'm off to search for a GPS receiver.
            SearchProgressBar.Value = 0

            Dim baudRate, baudRateCom3 As Integer

            ' Standard values for GPS receiver 1 and 2.
            Dim strCOMportw As String = My.Resources.TBt_Nee_UK
            Dim strCOMportwCom3 As String = My.Resources.TBt_Nee_UK

            baudRate = 0
            baudRateCom3 = 0

            SearchGpsButton.Visible = False
            SearchProgressBar.Visible = True
            ' Lets the button and progress bar changes repaint before the blocking loops below
            ' start.
            Application.DoEvents()

            'First clear all settings
            Gps1CheckBox.Checked = False
            Gps1ComPortBox.Text = My.Resources.TBt_Nee_UK
            Gps1BaudRateBox.Text = My.Resources.TBt_Nee_UK
            Gps2CheckBox.Checked = False
            Gps2ComPortBox.Text = My.Resources.TBt_Nee_UK
            Gps2BaudRateBox.Text = My.Resources.TBt_Nee_UK

            ' Clears any result of a previous search so that ports from an earlier run are not
            ' tried again.
            strGpsPorts = Nothing

            Try

                ' Any exception anywhere in the search, including one thrown by the port helpers,
                ' jumps to the Catch at the end and shows the lblFeatureNotSupported message.
                For Each sComPort As String In SerialPort.GetPortNames()

                    ' Ga na of er een GPS-ontvanger aangesloten is.                                
                    If DrillingHelpers.ContainsSubstring(sComPort, My.Resources.lblCOM) Then

                        ' Analyseer de poort.
                        If DrillingHelpers.OpenGpsPort(sComPort, 4800) Then

                            ' There's at least one result...
                            If strGpsPorts Is Nothing Then
                                ' The array grows by one element for each port that answers; ReDim
                                ' Preserve keeps the ports already collected.
                                ReDim strGpsPorts(0)
                                strGpsPorts(0) = sComPort
                                Dim strReadNMEAPort As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
                            Else
                                ReDim Preserve strGpsPorts(UBound(strGpsPorts) + 1)
                                strGpsPorts(UBound(strGpsPorts)) = sComPort
                            End If

                            ' One step per port found during the first pass, which is then
                            ' overwritten by the fixed value below.
                            SearchProgressBar.Value += 1
                        End If

                        ' Sluit it maar weer af.
                        DrillingHelpers.ClosePort()

                    End If

                Next sComPort

                ' The first pass always ends at 10 percent; the second pass divides the next 80
                ' percent between the port and rate attempts.
                SearchProgressBar.Value = 10

                ' We have at least one GPS receiver, lets find out which one.
                If strGpsPorts Is Nothing Then strGpsPorts = New String() {}
                System.Array.Sort(strGpsPorts)

                Dim BaudRates() As Integer = New Integer() {4800, 9600, 19200, 28800, 33600, 57600, 115200}

                Dim bWasGef As Boolean = False
                ' Example: with two candidate ports there are 2 × 7 = 14 attempts and 80 / 14 =
                ' 5.71, which CInt rounds to 6, so the bar ends near 10 + 14 × 6 = 94; with one
                ' port the step is 11 and the bar ends near 87.
                Dim iStepSize As Integer = CInt(80 / (Math.Max(1, strGpsPorts.Length) * BaudRates.Length))

                For Each strCOM As String In strGpsPorts

                    For Each iBaud As Integer In BaudRates

                        ' Try a certain baudrate and see what happens.
                        DrillingHelpers.OpenGpsPort(strCOM, iBaud)
                        ' The cap keeps Value from going above the bar's default Maximum of 100,
                        ' because setting a higher value throws.
                        SearchProgressBar.Value = If(SearchProgressBar.Value + iStepSize < 100, SearchProgressBar.Value + iStepSize, 100)

                        ' OpenGpsPort's result is ignored in this pass; success is judged by
                        ' whether the main form's shared SerialGpsPort ended up open.
                        If My.Forms.MainForm.SerialGpsPort.IsOpen Then

                            ' Each attempt blocks the UI thread for two seconds, so two candidate
                            ' ports at seven rates take at least 28 seconds.
                            System.Threading.Thread.Sleep(2000) ' Wait 2 seconds for the data to arrive.
                            ' Try reading some data from the serial port.
                            Dim strRead As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()

                            ' The data is cut into chunks at each Tbt_GEO separator; more than one
                            ' chunk means the separator occurred at least once. For each chunk,
                            ' the text before its first comma is compared with lblngvd.
                            Dim GPGGAData As String() = Split(strRead, My.Resources.Tbt_GEO)
                            Dim i_gga As Integer = 0

                            If GPGGAData.Length > 1 Then
                                For i_gga = 0 To GPGGAData.Length - 1
                                    Dim strGGA As String = GPGGAData(i_gga)
                                    Dim splt() As String = Split(strGGA, ",")
                                    If splt(0) = My.Resources.lblngvd Then
                                        Debug.WriteLine("COM" & strCOM & " BAUD " & CStr(iBaud))
                                        ' And binds tighter than Or here. The port becomes
                                        ' receiver 1 either when nothing has been found yet, or
                                        ' when it already is receiver 1, in which case a later,
                                        ' higher rate that also matches replaces the stored rate.
                                        If strCOMportw = My.Resources.TBt_Nee_UK And strCOMportwCom3 = My.Resources.TBt_Nee_UK Or strCOMportw = strCOM Then
                                            strCOMportw = strCOM
                                            baudRate = iBaud
                                        End If

                                        ' Store current receiver 2 information
                                        If Not (strCOMportw = My.Resources.TBt_Nee_UK) And Not (strCOMportw = strCOM) Then
                                            strCOMportwCom3 = strCOM
                                            baudRateCom3 = iBaud
                                        End If

                                        ' One matching sentence is enough for this rate; the
                                        ' remaining chunks are not examined.
                                        Exit For

                                    End If
                                Next i_gga
                            End If

                        End If

                        ' Sluit it maar weer af.
                        DrillingHelpers.ClosePort()

                    Next iBaud

                Next strCOM

                ' Return the GPS receiver results.
                Gps1ComPortBox.Text = strCOMportw
                ' A rate of 0 means that port was never matched, so the box shows TBt_Nee_UK
                ' rather than "0".
                Gps1BaudRateBox.Text = If(baudRate <> 0, baudRate.ToString(), My.Resources.TBt_Nee_UK)
                Gps2ComPortBox.Text = strCOMportwCom3
                Gps2BaudRateBox.Text = If(baudRateCom3 <> 0, baudRateCom3.ToString(), My.Resources.TBt_Nee_UK)

                ' Only GPS receiver 1 was found. Make it pre-set on GPS.
                If Not (Gps1ComPortBox.Text = My.Resources.TBt_Nee_UK) And Not (Gps1BaudRateBox.Text = My.Resources.TBt_Nee_UK) And Gps2ComPortBox.Text = My.Resources.TBt_Nee_UK And Gps2BaudRateBox.Text = My.Resources.TBt_Nee_UK Then

                    Gps1CheckBox.Checked = True

                End If

                ' No default GPS receiver found.
                If Gps1ComPortBox.Text = My.Resources.TBt_Nee_UK Then
                    MsgBox(My.Resources.lblGpsOntvangerZoekFout, MsgBoxStyle.Information, SharedState.strDialogTitle)
                End If

            Catch ex As Exception

                MsgBox(My.Resources.lblFeatureNotSupported, MsgBoxStyle.Information, SharedState.strDialogTitle)

            End Try

            SearchProgressBar.Visible = False
            SearchGpsButton.Visible = True

        End Sub

        ''' <summary>
        ''' Reads the stored choices and writes them over the defaults that FillComboBoxes put into
        ''' the boxes.
        ''' </summary>
        Private Sub RegGPSSettings()

            Dim registryKeyO As RegistryKey
            ' The parent keys must already exist: OpenSubKey returns Nothing for a missing key,
            ' and these calls come before On Error Resume Next, so a missing key makes the
            ' exception leave this method and Load.
            registryKeyO = Registry.LocalMachine.OpenSubKey(My.Resources.regCYDETORTechnology, True).CreateSubKey(My.Resources.regGPSReceiver)

            Dim registryKey As RegistryKey
            registryKey = Registry.LocalMachine.OpenSubKey(My.Resources.Constants.C_GpsRegistrykey, True).CreateSubKey(My.Resources.Constants.C_GpsSubkey)

            ' From here on, a missing value makes GetValue return Nothing and .ToString fail, and
            ' that statement is then skipped, leaving the affected box at its default.
            On Error Resume Next

            ' Check whether any settings have been made before.
            Gps1CheckBox.Checked = CBool(registryKey.GetValue(My.Resources.Constants.C_GpsGebruik).ToString() = "1")
            ' Each check box is restored from the receiver in use (1 or 2), the value GpsPositionForm
            ' reads; any other stored value, or no value at all, leaves the box unchecked.
            Gps2CheckBox.Checked = CBool(registryKey.GetValue(My.Resources.Constants.C_GpsGebruik).ToString() = "2")

            ' Any user settings that ought to be used?
            ' And set the values to the one read in the registry.
            Gps1ComPortBox.Text = DrillingHelpers.TrimToLastSeparator(registryKey.GetValue(My.Resources.Constants.C_GpsComPort).ToString)
            ' Rates are copied into the boxes as text with no check against the list, so a stored
            ' rate that is not in the list still appears in the box.
            Gps1BaudRateBox.Text = registryKey.GetValue(My.Resources.Constants.C_GpsBaudRate).ToString()
            Gps2ComPortBox.Text = DrillingHelpers.TrimToLastSeparator(registryKey.GetValue(My.Resources.Constants.C_BluetoothComPort).ToString)
            Gps2BaudRateBox.Text = registryKey.GetValue(My.Resources.Constants.C_BluetoothBaudRate).ToString()

            ' Country is applied before Grid because setting the country can rebuild the grid list
            ' and select its first entry; setting Grid afterwards then puts back the stored grid.
            If registryKey.GetValue("Country").ToString <> My.Resources.TBt_Nee_UK Then
                ' Saves the flag and forces it True so that the stored country is allowed to
                ' rebuild the grid list, then restores the caller's value.
                Dim BlnChkTemp As Boolean = SharedState.blnComboBoxChanged
                SharedState.blnComboBoxChanged = True
                CountryBox.Text = registryKey.GetValue("Country").ToString
                If registryKey.GetValue(My.Resources.Constants.C_GpsGrid).ToString <> My.Resources.TBt_Nee_UK Then
                    GridBox.Text = registryKey.GetValue(My.Resources.Constants.C_GpsGrid).ToString
                End If
                SharedState.blnComboBoxChanged = BlnChkTemp
            End If

            registryKeyO.Close()
            registryKey.Close()

        End Sub

        ''' <summary>
        ''' Writes to the key and value names RegGPSSettings reads from and GpsPositionForm uses:
        ''' the receiver in use (1 or 2), each receiver's port and rate, the country and the grid.
        ''' </summary>
        Private Sub SaveGPSSettings()

            Cursor.Current = Cursors.WaitCursor

            Dim registryKeyO As RegistryKey
            registryKeyO = Registry.LocalMachine.OpenSubKey(My.Resources.regCYDETORTechnology, True).CreateSubKey(My.Resources.regGPSCall)

            Dim registryKey As RegistryKey
            ' As in RegGPSSettings, the parent keys are opened before On Error Resume Next and
            ' must already exist.
            registryKey = Registry.LocalMachine.OpenSubKey(My.Resources.Constants.C_GpsRegistrykey, True).CreateSubKey(My.Resources.Constants.C_GpsSubkey)

            ' DeleteValue throws when the value does not exist; with Resume Next that statement is
            ' skipped, so clearing a setting that is already absent does nothing.
            On Error Resume Next

            ' Set receiver 1 in registry
            If Gps1CheckBox.Checked Then
                registryKey.SetValue(My.Resources.Constants.C_GpsGebruik, 1)
            End If

            ' Set receiver 2 in registry
            If Gps2CheckBox.Checked Then
                registryKey.SetValue(My.Resources.Constants.C_GpsGebruik, 2)
            End If

            ' If no receiver is selected, clear the setting in the registry
            If Not Gps1CheckBox.Checked And Not Gps2CheckBox.Checked Then
                ' With no receiver in use GpsPositionForm opens these settings again.
                registryKey.DeleteValue(My.Resources.Constants.C_GpsGebruik)
            End If

            ' Set COM-PORT in registry
            If Gps1ComPortBox.Text <> My.Resources.TBt_Nee_UK Then
                ' The stored value is whatever FindPortName returns for the text in the box, not
                ' the box text itself.
                registryKey.SetValue(My.Resources.Constants.C_GpsComPort, DrillingHelpers.FindPortName(Gps1ComPortBox.Text))
            Else
                registryKey.DeleteValue(My.Resources.Constants.C_GpsComPort)
            End If

            ' Set Baudrate in registry
            If Gps1BaudRateBox.Text <> My.Resources.TBt_Nee_UK Then
                registryKey.SetValue(My.Resources.Constants.C_GpsBaudRate, Gps1BaudRateBox.Text)
            Else
                registryKey.DeleteValue(My.Resources.Constants.C_GpsBaudRate)
            End If

            ' Set COM-PORT ontvanger 2 in registry
            If Gps2ComPortBox.Text <> My.Resources.TBt_Nee_UK Then
                registryKey.SetValue(My.Resources.Constants.C_BluetoothComPort, DrillingHelpers.FindPortName(Gps2ComPortBox.Text))
            Else
                registryKey.DeleteValue(My.Resources.Constants.C_BluetoothComPort)
            End If

            ' Set Baudrate ontvanger 2 in registry
            If Gps2BaudRateBox.Text <> My.Resources.TBt_Nee_UK Then
                registryKey.SetValue(My.Resources.Constants.C_BluetoothBaudRate, Gps2BaudRateBox.Text)
            Else
                registryKey.DeleteValue(My.Resources.Constants.C_BluetoothBaudRate)
            End If

            ' Also published to SharedState so that the rest of the program sees the chosen grid
            ' without reading the registry.
            SharedState.GpsGrid = GridBox.Text

            ' The country and grid texts are stored under these two value names as they stand,
            ' with no check against TBt_Nee_UK, unlike the port and rate values.
            registryKey.SetValue("Country", CountryBox.Text)
            registryKey.SetValue(My.Resources.Constants.C_GpsGrid, GridBox.Text)

            registryKeyO.Close()
            registryKey.Close()

            Cursor.Current = Cursors.Default

        End Sub

        ''' <summary>
        ''' Each known country text gets its own fixed grid list; the list is cleared, refilled, and
        ''' its first entry selected. Country texts that match none of the branches leave the
        ''' current grid list unchanged.
        ''' </summary>
        Private Sub ComboBoxLand()

            ' False during FillComboBoxes, so selecting the default country there does not rebuild
            ' the list that is filled by hand.
            If SharedState.blnComboBoxChanged Then

                ' Fill the grid list for the selected country
                If CountryBox.Text = My.Resources.TBt_Nederland Then
                    GridBox.Items.Clear()
                    ' The first two grid entries of the default country append SharedState.Rds and
                    ' "0"; the same string is built in FillComboBoxes, and both must stay
                    ' identical for the default selection to match.
                    GridBox.Items.Add("Grid 1.1" & SharedState.Rds & "0")
                    GridBox.Items.Add("Grid 1.2" & SharedState.Rds & "0")
                    GridBox.Items.Add("Grid 1.3")
                    GridBox.Items.Add("Grid 1.4")
                    GridBox.Items.Add("Grid 1.5")
                    GridBox.Items.Add("Grid 1.6")
                    GridBox.Items.Add("Grid 1.7")
                    ' Selecting index 0 discards the previous grid choice; RegGPSSettings sets the
                    ' stored grid only after the country for this reason.
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 2" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 2.1")
                    GridBox.Items.Add("Grid 2.2")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 3" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 3.1")
                    GridBox.Items.Add("Grid 3.2")
                    GridBox.Items.Add("Grid 3.3")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 4" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 4.1")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 5" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 5.1")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 6" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 6.1")
                    GridBox.Items.Add("Grid 6.2")
                    GridBox.Items.Add("Grid 6.3")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 7" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 7.1")
                    GridBox.Items.Add("Grid 7.2")
                    GridBox.Items.Add("Grid 7.3")
                    GridBox.Items.Add("Grid 7.4")
                    GridBox.Items.Add("Grid 7.5")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 8" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 8.1")
                    GridBox.Items.Add("Grid 8.2")
                    GridBox.Items.Add("Grid 8.3")
                    GridBox.Items.Add("Grid 8.4")
                    GridBox.Items.Add("Grid 8.5")
                    GridBox.Items.Add("Grid 8.6")
                    GridBox.Items.Add("Grid 8.7")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 9" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 9.1")
                    GridBox.Items.Add("Grid 9.2")
                    GridBox.Items.Add("Grid 9.3")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 10" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 10.1")
                    GridBox.Items.Add("Grid 10.2")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 11" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 11.1")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 12" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 12.1")
                    GridBox.Items.Add("Grid 12.2")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 13" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 13.1")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 14" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 14.1")
                    GridBox.Items.Add("Grid 14.2")
                    GridBox.SelectedIndex = 0
                End If

                ' The branches are independent Ifs rather than ElseIf, but because the country
                ' texts differ, at most one of them clears and refills the list.
                If CountryBox.Text = "Country 15" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 15.1")
                    GridBox.Items.Add("Grid 10.2")
                    GridBox.Items.Add("Grid 15.3")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 16" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 16.1")
                    GridBox.Items.Add("Grid 16.2")
                    GridBox.Items.Add("Grid 16.3")
                    GridBox.Items.Add("Grid 16.4")
                    GridBox.Items.Add("Grid 16.5")
                    GridBox.Items.Add("Grid 16.6")
                    GridBox.Items.Add("Grid 16.7")
                    GridBox.Items.Add("Grid 16.8")
                    GridBox.Items.Add("Grid 16.9")
                    GridBox.Items.Add("Grid 16.10")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 17" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 17.1")
                    GridBox.Items.Add("Grid 17.2")
                    GridBox.Items.Add("Grid 17.3")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 18" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 18.1")
                    GridBox.Items.Add("Grid 18.2")
                    GridBox.SelectedIndex = 0
                End If

                If CountryBox.Text = "Country 19" Then
                    GridBox.Items.Clear()
                    GridBox.Items.Add("Grid 19.1")
                    GridBox.Items.Add("Grid 19.2")
                    GridBox.Items.Add("Grid 16.10")
                    GridBox.SelectedIndex = 0
                End If

            End If

        End Sub

#End Region

    End Class
End Namespace

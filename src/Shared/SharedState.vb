Imports EvraNo
Imports System.IO

Namespace [Shared]
''' <summary>
''' Holds the application-wide state that every screen reads and writes, plus the startup routine
''' and the checks it runs. Start runs the environment check first, then the cleanup, warning and
''' language setup, loads the registry data, builds the file paths and only then opens MainForm. The
''' other screens therefore find these fields already filled in.
''' </summary>
Module SharedState

    Public Const strVersionFieldModule As String = "V2.2.2"
    Public Const strVersionXMLB2B6DataModel As String = "V1.36"


#Region "Dim Variables"
    ''' <summary>
    ''' Not assigned in this module; CheckExpiry counts down to this date, and Start writes it to
    ''' the debug output.
    ''' </summary>
    Public dtmExpirationDate As Date
    ''' <summary>
    ''' Not assigned in this module; CheckEnvironment refuses to start when the device clock is too
    ''' far before this date.
    ''' </summary>
    Public dtmDeliveryDate As Date
    ''' <summary>
    ''' Holds only the first command-line argument, and only when one was passed; otherwise it stays
    ''' Nothing.
    ''' </summary>
    Public strCommandParameters As String

    ''' <summary>
    ''' Start writes the warning list and free-field language through this object before any screen
    ''' opens, and CheckVersion reads the file version from its Metainformation.
    ''' </summary>
    Public myB2B6Data As B2B6Data
    Public strMonsternemersArray(,) As String
    Public strMonsternemerArray(,) As String
    ''' <summary>
    ''' The placeholder sampler texts a new record carries until the Add methods fill in the stored
    ''' samplers: index 1 and 2 for the first and second sampler, index 0 for none (the same texts
    ''' B2B6DataProjectSIKB1000BatchFormSample.AddBarcodeSample compares with).
    ''' </summary>
    Public strMonsterNemer() As String = {"Geen", "Monsternemer 1", "Monsternemer 2"}
    ''' <summary>
    ''' IsAuthorised uses rows 1 to 13 and columns 1 to 3, with row 0 and column 0 unused. Column 2
    ''' holds a tab page name and column 1 the value that decides whether that page may be opened.
    ''' It must be dimensioned to at least (13, 3) before the first IsAuthorised call.
    ''' </summary>
    Public strAuthorisationArray(,) As String
    Public strLabArray() As String
    Public strBijzondereLagenArr() As String
    Public strGeurArr() As String
    Public strAfwijkingenStandaardArr() As String
    Public strAfwijkingenAndersArr() As String
    Public strMaaiveldTypenArr() As String
    Public strBoorsystemenArr() As String

    Public NenCodeToPercTranslationArr(,) As String 'Voor PID meting
    Public strAdditionalLabsArray() As String

    Public strLab As String

    Public blnLocalSIPChanged As Boolean
    Public blnComboBoxChanged As Boolean
    Public blnTextBoxChanged As Boolean
    Public blnListBoxChanged As Boolean
    Public blnCheckBoxChanged As Boolean
    Public blnTabIndexChanged As Boolean
    Public blnTabControlChanged As Boolean
    Public blnLocalSipStatusChanged As Boolean
    Public blnCurrentDataChanged As Boolean
    Public blnDataChangedforRecovery As Boolean
    Public bnlEncryption As Boolean
    Public blnCloseCallingForm As Boolean
    Public blnSaveDataFile As Boolean

    Public strDialogTitle As String
    Public strFilespec As String
    Public strLocation As String
    Public strFolder As String
    Public strFilename As String
    Public strBestandOrg As String
    Public strBestandEnc As String
    Public strBestandDec As String
    Public strB2SOrg As String
    Public strB2SEnc As String
    Public strB2SDec As String
    Public strECLastUsedUnit As String
    Public strPIDLastUsedUnit As String

    ''' <summary>
    ''' Start sets this to 60000 * 2 = 120000.
    ''' </summary>
    Public intRecoveryTimer As Integer

    ''' <summary>
    ''' Start hides and disposes this panel just before MainForm runs, so any code that touches it
    ''' afterwards gets a disposed control.
    ''' </summary>
    Public MessagePanel As Panel


    'voor Weather Info
    Public strWindrichting As String
    Public strWindkracht As String
    Public strNeerlslag As String
    Public strZicht As String
    ''' <summary>
    ''' Start sets this to the screen width divided by 240, and the assignment to Integer rounds the
    ''' result. A 240-pixel-wide screen gives 1 and a 480-pixel-wide screen gives 2.
    ''' </summary>
    Public intPixelFactor As Integer


    Public blnGpsPresetDone As Boolean
    Public objPos As GpsToolsNET.Position
    Public GpsGrid As String
    Public blnLatLonAccepted As Boolean
    Public strLatitude As String
    Public strLongitude As String
    Public strAltitude As String
    Public strEasting As String
    Public strNorthing As String
    Public strReferentieNiveau As String
    Public strMaaiveldType As String
    Public strKleurGrondwater As String
    Public strAfwijkingGrondwater As String
    Public strHelderheidGrondwater As String
    Public strVerpakking As String
    Public strBarcode39Checksum As String
    Public strNen5104GrondCodeAanUit As String

    Public Rds As String
    Public strGradenGons As String

    Public blnMaaiveld As Boolean
    Public arrPartijkeuringMethode() As String

#End Region

#Region "Public as Arrays"
    'voor locaties/monster
    Public arrGPSMeetpuntenPunten() As String
    Public arrGPSMeetpuntenLijn() As String
    Public arrGPSMeetpuntenOmtrek() As String

#End Region
    '==============================================================================
    ' ==== Setting up communication ports =========================================
    '==============================================================================

    Public arrComports(,) As String


    Public blnSignatureStarted As Boolean
    Public blnMessageFor9xCopyMeetitem As Boolean

#Region "Sub Start"

    ''' <summary>
    ''' Only when CheckEnvironment passes does startup continue. When any check fails, the user has
    ''' already seen a message, MainForm never opens and Start simply returns.
    ''' </summary>
    Sub Start(ByVal args() As String)

        Cursor.Current = Cursors.WaitCursor

        'Check OS Version and NET Framework version
        If CheckEnvironment() = True Then

            Cursor.Current = Cursors.WaitCursor

            ' UBound of an empty argument array is -1, so strCommandParameters is set only when at
            ' least one argument exists. Any further arguments are ignored.
            If UBound(args, 1) >= 0 Then
                strCommandParameters = args(0)
            End If

            ' The cleanup runs before the new versioned file names below are built, so it cannot
            ' remove the paths created in this run.
            FileDelete_NoninImageFolder()
            InitializeWarnings()
            SetFreeFieldLanguage()

            '=======================================================================
            ' ==== is the expiration date of this application is reached? ========
            '=======================================================================
            Debug.WriteLine(Resources.CharTable.Decrypt(1261221954))
            ' Writes the current time and the expiry date to debug output only; the expiry check
            ' itself is CheckExpiry and is not called here.
            Debug.WriteLine(StringDecoder.Decode(490695291) & System.DateTime.Now & StringDecoder3.DecodeString(490696068) & dtmExpirationDate)

            '=======================================================================
            ' ==== Get DPI of device ========
            '=======================================================================
            intPixelFactor = Screen.PrimaryScreen.Bounds.Width / 240 '240x320  320x480

            ' The registry data is loaded after the warnings and language are set and before the
            ' paths are built, so the main form finds both ready.
            DrillingHelpers.LoadMonsterDataFromRegistry()
            DrillingHelpers.LoadLabFromRegistry()

            '=======================================================================
            ' ==== Set the file pathname  ========
            '=======================================================================
            Dim strPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

            ' Path.GetTempFileName creates an empty temporary file and returns its name. Only four
            ' characters of that name are kept below.
            Dim strTempFilename As String = System.IO.Path.GetTempFileName

            ' Mid takes four characters starting at position Len - 7, which are the four just
            ' before the ".tmp" extension. For a 20-character name it takes characters 13 to 16.
            ' The suffix gives this run its own original-data file name.
            strBestandOrg = strPath & StringDecryptor.DecodeString(1261223105) & Mid(strTempFilename, Len(strTempFilename) - 7, 4)   'used for versionning
            strBestandDec = strPath & StringDecoder2.DecodeString(490695289)
            strBestandEnc = strPath & StringDecoder2.DecodeString(490695288)

            ' 60000 * 2 = 120000 is stored for the recovery timer.
            intRecoveryTimer = 60000 * 2

            strTempFilename = System.IO.Path.GetTempFileName

            strB2SOrg = strPath & StringDecoder3.DecodeString(490695052) & Mid(strTempFilename, Len(strTempFilename) - 7, 4)
            strB2SDec = strPath & Resources.StringDecoder2.Decode(1261221974)
            strB2SEnc = strPath & Resources.StringDecoder2.Decode(1261221969)

            ' Removes one fixed-name file from the application folder on every start.
            B2B6Data.FileDelete(strPath & Resources.StringDecoder2.Decode(1261221968))

            ' The panel is hidden and then disposed, and it is not used again in this module.
            MessagePanel.Visible = False
            MessagePanel.Dispose()

            ' Application.Run blocks until MainForm closes, so Start returns only when the
            ' application ends. The default instance is run, so My.Forms.MainForm is the start
            ' screen on display.
            Application.Run(My.Forms.MainForm)

        End If
        'ENd check OS en .NET Framework version

    End Sub

#End Region

#Region "Functions"
    '=================================================================
    'Datum EigenschappenApp
    '=================================================================
    Function CheckExpiry() As Boolean 'Check LicenseVersion

        '========================================================
        ' Check LicenseNotification Datecheck
        '========================================================

        Dim intVerschilAfloop As Double
        ' Holds the warning text chosen from the remaining-time brackets below.
        Dim strLicAgr As String

        ' The function starts at True, and only the branch for a value of 0 or less sets it to
        ' False. The result therefore fails only once the expiry date has been passed.
        CheckExpiry = True
        ' DateDiff gives the whole number of units from now to the expiry date, and 1 is added so
        ' that the last unit counts as 1 rather than 0. A difference of 10 gives 11, a difference
        ' of 0 gives 1 and a difference of -1 gives 0.
        intVerschilAfloop = DateDiff(Resources.StringDecoder3.GetString(1261223854), System.DateTime.Now, dtmExpirationDate) + 1

        If intVerschilAfloop > 42 Then
            CheckExpiry = True
        End If

        'Controleren op Afloop Licentie
        strLicAgr = Resources.StringDecoder2.Decode(1261222983)

        ' The brackets 36–42, 29–35, 22–28 and 15–21 each pick a fixed text. With the 2–14 and =1
        ' cases below they cover every whole value from 1 to 42 exactly once.
        If intVerschilAfloop >= 36 And intVerschilAfloop <= 42 Then
            strLicAgr = Resources.CharTable.Decrypt(1261221965)
        End If

        If intVerschilAfloop >= 29 And intVerschilAfloop <= 35 Then
            strLicAgr = Resources.StringDecoder.GetString(1261223848)
        End If

        If intVerschilAfloop >= 22 And intVerschilAfloop <= 28 Then
            strLicAgr = Resources.StringDecoder3.GetString(1261223849)
        End If

        If intVerschilAfloop >= 15 And intVerschilAfloop <= 21 Then
            strLicAgr = StringDecryptor.DecodeString(1261223934)
        End If

        ' In this bracket the count itself is put into the message. A value of 11, for example,
        ' produces text built around "11".
        If intVerschilAfloop > 1 And intVerschilAfloop <= 14 Then
            strLicAgr = Resources.StringDecoder2.Decode(1261221971) & intVerschilAfloop & StringDecoder2.DecodeString(490695291)
        End If

        ' This case is reached when the raw difference was 0.
        If intVerschilAfloop = 1 Then
            strLicAgr = StringDecoder.Decode(490695290)
        End If

        ' When today has the same day, month and year as the expiry date, this text replaces
        ' whichever bracket text was chosen above. It only appears if the value still falls within
        ' 1 to 42.
        If System.DateTime.Now.Day = dtmExpirationDate.Day And System.DateTime.Now.Month = dtmExpirationDate.Month And System.DateTime.Now.Year = dtmExpirationDate.Year Then
            strLicAgr = StringDecoder3.DecodeString(490696070)
        End If

        ' A value from 1 to 42 shows an exclamation-style message (48) that contains the chosen
        ' text and the expiry date, but it still returns True. Above 42 nothing is shown.
        If intVerschilAfloop <= 42 And intVerschilAfloop >= 1 Then
            'Notificatie doorgeven
            MsgBox(Resources.StringDecoder2.Decode(1261221980) & strLicAgr & Resources.StringDecoder2.Decode(1261221983) & dtmExpirationDate.Day & Resources.StringDecoder.GetString(1261223295) & _
                          dtmExpirationDate.Month & StringDecryptor.DecodeString(1261223247) & dtmExpirationDate.Year & StringDecoder.Decode(490695285), 48, strDialogTitle)
        End If

        ' A value of 0 or less shows a critical message (16) and returns False.
        If intVerschilAfloop <= 0 Then
            'Melding starten
            CheckExpiry = False
            'Notificatie doorgeven
            MsgBox(StringDecryptor.DecodeString(1261223929), 16, strDialogTitle)
        End If

        Return CheckExpiry


    End Function

    '=================================================================
    'Version checken. 
    '=================================================================
    Sub CheckVersion()

        ' Holds the supported data-model version after conversion by the same parser, so the two
        ' values are compared on one scale.
        Dim intverschil As Double
        Dim intSmartXMLFileXMLVersion As Double

        ' Reads the version recorded in the loaded data file, so myB2B6Data.Metainformation must
        ' already be filled before this is called.
        intSmartXMLFileXMLVersion = DrillingHelpers.ParseCodeToNumber(myB2B6Data.Metainformation.VersionB2B6SmartXMLFile)

        intverschil = DrillingHelpers.ParseCodeToNumber(StringDecoder3.DecodeString(490696071))

        ' Only a data file newer than the supported version raises the critical message. Equal or
        ' older versions pass silently.
        If intSmartXMLFileXMLVersion > intverschil Then
            MsgBox(Resources.StringDecoder2.Decode(1261221970), 16, strDialogTitle)
            Exit Sub
        End If


    End Sub


    '=================================================================
    'OS and NET Framework check.
    '=================================================================
    Function CheckEnvironment() As Boolean
        ' The OS and runtime version strings are turned into numbers by ParseCodeToNumber, so the
        ' fixed thresholds below are on that same scale.
        Dim intVersieOS As Double
        Dim intVersieNetFramework As Double
        Dim blnChecksOK As Boolean

        ' The three checks are chained through this flag. Each runs only if the one before passed,
        ' so at most one error message is ever shown.
        blnChecksOK = True

        If blnChecksOK = True Then
            'Check OS
            intVersieOS = DrillingHelpers.ParseCodeToNumber(Environment.OSVersion.Version.ToString)
            ' The empty Then branch means the check passed. Only a value below the threshold shows
            ' the message and stops the later checks.
            If intVersieOS >= 4000020000000 Then

            Else
                'whatstheversion of the device
                'Melding geven
                MsgBox(StringDecoder2.DecodeString(490695290), 16, strDialogTitle)


                blnChecksOK = False
            End If
        End If

        If blnChecksOK = True Then

            'Check Net.Framework
            intVersieNetFramework = DrillingHelpers.ParseCodeToNumber(Environment.Version.ToString)
            ' The runtime version is tested the same way against its own fixed threshold.
            If intVersieNetFramework >= 3000005000000 Then

            Else
                MsgBox(Resources.StringDecoder2.Decode(1261221981), 16, strDialogTitle)

                blnChecksOK = False
            End If

        End If

        ' DateDiff counts from the delivery date to now, and any result above -10 passes. When the
        ' device clock reads 12 units before the delivery date the result is -12, so the check
        ' fails and the message shows the device's current date.
        If blnChecksOK = True Then

            'Check deliverydate app
            If DateDiff(Resources.CharTable.Decrypt(1261221964), dtmDeliveryDate, System.DateTime.Now) > -10 Then

            Else
                'Melding geven
                MsgBox(Resources.StringDecoder2.Decode(1261221982) & DrillingHelpers.FormatCompactDate(System.DateTime.Now, StringDecoder.Decode(490694732)) & StringDecryptor.DecodeString(1261223928), 16, strDialogTitle)

                blnChecksOK = False
            End If
        End If

        ' Start opens the application only when this returns True.
        Return blnChecksOK

    End Function

    '=================================================================
    'Removal of obsolete files in the application folder.
    '=================================================================
    Private Sub FileDelete_NoninImageFolder()
        ' The folder listing is scanned for entries whose names are exactly four characters long.
        Dim strFiles() As String
        Dim strPath As String
        Dim intI As Integer
        Dim intJ As Integer
        Dim blnDelete As Boolean

        ' One fixed-name file in the application folder is removed when it is present.
        If File.Exists(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & StringDecoder.Decode(490695284)) Then
            File.Delete(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & Resources.CharTable.Decrypt(1261221967))
        End If

        strPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' A Nothing result means there is nothing to scan, and the routine exits on the next
        ' lines.
        strFiles = DrillingHelpers.GetMatchingFiles(strPath, Resources.StringDecoder.GetString(1261223851))

        If strFiles Is Nothing Then
            Exit Sub
        End If

        For intI = 0 To UBound(strFiles, 1)
            ' Entries of any other length are never deleted.
            If Len(strFiles(intI)) = 4 Then
                blnDelete = True
                ' Each of the four characters is tested. One match with the looked-up character is
                ' enough to keep the file, and Exit For stops the inner scan at that point.
                For intJ = 1 To 4
                    If Mid(strFiles(intI), intJ, 1) = StringDecryptor.DecodeString(1261223154) Then
                        blnDelete = False
                        Exit For
                    End If
                Next

                ' Only four-character names that did not contain that character are deleted, using
                ' the folder path plus a looked-up separator part.
                If blnDelete Then
                    File.Delete(strPath & Resources.CharTable.Decrypt(1261221966) & strFiles(intI))
                End If
            End If
        Next

    End Sub

    '=================================================================
    'Initialisation Warning codes.
    '=================================================================
    Public Sub InitializeWarnings()
        ' Dim strArr(3) gives four slots, 0 to 3, and all four are filled before the array is
        ' handed over.
        Dim strArr(3) As String

        strArr(0) = Resources.StringDecoder2.Decode(1261221977)
        strArr(1) = StringDecoder3.DecodeString(490696065)
        strArr(2) = StringDecoder.Decode(490695287)
        strArr(3) = StringDecoder2.DecodeString(490695285)

        ' The array is assigned as a whole to the data object's Warning property.
        myB2B6Data.Warning = strArr

    End Sub

    ''' <summary>
    ''' Sets the free-field language to a fixed looked-up value on every start.
    ''' </summary>
    Public Sub SetFreeFieldLanguage()

        myB2B6Data.FreeFieldLanguage = Resources.StringDecoder3.GetString(1261223848)

    End Sub

    '>=================================================================
    'Authorisation to jump from one Tabblad to antother in the application
    Function IsAuthorised(ByVal strTabPage As String, Optional ByVal blnShowMessage As Boolean = True) As Boolean
        ' Starts as True, so a page that matches no row in the table is allowed.
        Dim blnMagWorden As Boolean

        Dim intI As Integer
        Dim intMax As Integer

        blnMagWorden = True
        ' The table is filled only while cell (1, 1) still holds the looked-up starting value.
        ' After the first call it no longer matches, and the 13 rows are not rewritten on later
        ' calls.
        If strAuthorisationArray(1, 1) = Resources.CharTable.Decrypt(1261222980) Then
            strAuthorisationArray(1, 1) = Resources.CharTable.Decrypt(1261221961)
            strAuthorisationArray(1, 2) = Resources.StringDecoder2.Decode(1261221976)
            strAuthorisationArray(1, 3) = StringDecoder3.DecodeString(490696064)

            strAuthorisationArray(2, 1) = StringDecoder.Decode(490695281)
            strAuthorisationArray(2, 2) = StringDecoder2.DecodeString(490695287)
            strAuthorisationArray(2, 3) = StringDecryptor.DecodeString(1261223930)

            strAuthorisationArray(3, 1) = Resources.StringDecoder3.GetString(1261223682)
            strAuthorisationArray(3, 2) = Resources.StringDecoder.GetString(1261223143)
            strAuthorisationArray(3, 3) = Resources.CharTable.Decrypt(1261223380)

            strAuthorisationArray(4, 1) = Resources.StringDecoder2.Decode(1261221979)
            strAuthorisationArray(4, 2) = StringDecoder3.DecodeString(490696067)
            strAuthorisationArray(4, 3) = StringDecoder.Decode(490695280)

            strAuthorisationArray(5, 1) = StringDecoder2.DecodeString(490695286)
            strAuthorisationArray(5, 2) = StringDecryptor.DecodeString(1261223813)
            strAuthorisationArray(5, 3) = Resources.StringDecoder3.GetString(1261223025)

            strAuthorisationArray(6, 1) = Resources.StringDecoder.GetString(1261223255)
            strAuthorisationArray(6, 2) = Resources.CharTable.Decrypt(1261221963)
            strAuthorisationArray(6, 3) = Resources.StringDecoder2.Decode(1261221989)

            strAuthorisationArray(7, 1) = StringDecoder3.DecodeString(490694831)
            strAuthorisationArray(7, 2) = StringDecoder.Decode(490695283)
            strAuthorisationArray(7, 3) = StringDecoder2.DecodeString(490695281)

            strAuthorisationArray(8, 1) = StringDecryptor.DecodeString(1261223762)
            strAuthorisationArray(8, 2) = Resources.StringDecoder3.GetString(1261223850)
            strAuthorisationArray(8, 3) = Resources.StringDecoder.GetString(1261223427)

            strAuthorisationArray(9, 1) = Resources.StringDecoder2.Decode(1261223255)
            strAuthorisationArray(9, 2) = StringDecoder.Decode(490695088)
            strAuthorisationArray(9, 3) = StringDecryptor.DecodeString(1261223812)

            strAuthorisationArray(10, 1) = Resources.StringDecoder.GetString(1261223861)
            strAuthorisationArray(10, 2) = Resources.StringDecoder2.Decode(1261221988)
            strAuthorisationArray(10, 3) = StringDecoder.Decode(490695282)

            strAuthorisationArray(11, 1) = StringDecryptor.DecodeString(1261223815)
            strAuthorisationArray(11, 2) = Resources.StringDecoder.GetString(1261223860)
            strAuthorisationArray(11, 3) = Resources.StringDecoder2.Decode(1261221991)

            strAuthorisationArray(12, 1) = StringDecoder.Decode(490695281)
            strAuthorisationArray(12, 2) = StringDecryptor.DecodeString(1261223814)
            strAuthorisationArray(12, 3) = Resources.StringDecoder.GetString(1261223863)

            strAuthorisationArray(13, 1) = Resources.StringDecoder2.Decode(1261223255)
            strAuthorisationArray(13, 2) = StringDecoder.Decode(490696077)
            strAuthorisationArray(13, 3) = StringDecryptor.DecodeString(1261223809)
        End If


        ' When the config file exists, every page is allowed and the table is not consulted.
        If DrillingHelpers.DoesConfigFileExist() = True Then
            blnMagWorden = True

        Else
            ' The loop starts at row 1, so row 0 is never compared.
            intMax = UBound(strAuthorisationArray, 1)
            For intI = 1 To intMax
                If strAuthorisationArray(intI, 2) = strTabPage Then
                    'Hoofdmenu is naar ander deel gegaan welk gedefineerd is in Array
                    If strAuthorisationArray(intI, 1) = Resources.StringDecoder3.GetString(1261223682) Then
                        blnMagWorden = True
                    Else
                        If blnShowMessage = True Then
                            MsgBox(DrillingHelpers.GetLabelText(), 64, strDialogTitle)
                        End If

                        blnMagWorden = False
                    End If
                    ' Only the first row that matches counts. If a page name appears in two rows,
                    ' the later row is ignored.
                    Exit For
                End If

            Next
        End If

        ' A denied page returns False. The information message (64) is shown only when
        ' blnShowMessage is True, which is the default.
        Return blnMagWorden

    End Function


#End Region


End Module
End Namespace

Option Strict Off
Option Explicit On
Imports GpsToolsNET
Imports System.Windows.Forms
Imports EvraNo


Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Creates a GpsToolsNET License object, assigns its key, then passes the current
    ''' SharedState.GpsGrid to SetGridFromCommand. OnConvertClick calls this right before each
    ''' conversion, so the grid in effect is whatever SharedState.GpsGrid holds at that moment.
    ''' </summary>
    Public Sub InitializeLicense()
        Dim MySmartGPS As New License
        MySmartGPS.LicenseKey = "YOUR-GPSTOOLS-LICENSE-KEY"
        Call SetGridFromCommand(SharedState.GpsGrid)

    End Sub

    ''' <summary>
    ''' Handles a convert request. The input is checked in three stages, and the method returns at
    ''' the first stage that fails. It then builds a latitude string and a longitude string, converts
    ''' them against SharedState.GpsGrid, and reports the nearest survey point in a message box.
    ''' </summary>
    Public Sub OnConvertClick(ByVal btnLatitudeNS As Button, ByVal txtLatitude As TextBox, _
                              ByVal txtLatitudeDecimal As TextBox, ByVal btnLongitudeEW As Button, _
                              ByVal txtLongitude As TextBox, ByVal txtLongitudeDecimal As TextBox)

        Dim latitudeText As String, longitudeText As String
        Dim sMsgA() As String

        ' The presence check runs first, so the range check parses only fields that hold a value.
        ' The grid confirmation runs last because it may open the settings dialog, and that should
        ' only happen for input that is otherwise acceptable.
        If Not ValidateInputsPresent(txtLatitude, txtLatitudeDecimal, txtLongitude, txtLongitudeDecimal) Then Exit Sub
        If Not ValidateCoordinateRanges(txtLatitude, txtLatitudeDecimal, txtLongitude, txtLongitudeDecimal) Then Exit Sub
        If Not ConfirmGridSelection() Then Exit Sub

        ' The string is the button caption, then the latitude text, then either SharedState.Rds
        ' followed by the latitude decimal text or a fixed literal when the latitude decimal box holds its placeholder.
        ' The longitude string on the next statement is built the same way from the two longitude boxes.
        latitudeText = btnLatitudeNS.Text & txtLatitude.Text & _
            If(txtLatitudeDecimal.Text <> "N/A_LANNEVAN", SharedState.Rds & txtLatitudeDecimal.Text, "rds_LANNEVAN")
        longitudeText = btnLongitudeEW.Text & txtLongitude.Text & _
            If(txtLongitudeDecimal.Text <> "N/A_B4B6", SharedState.Rds & txtLongitudeDecimal.Text, "rds_B4B6")
        InitializeLicense()
        ' The messages below read SharedState.GpsGrid, strEasting and strNorthing after this call
        ' returns.
        ConvertCoordinates(latitudeText, longitudeText, SharedState.GpsGrid)

        If Mid(SharedState.GpsGrid, 1, 7) <> "N/A_LANNEVAN" Then

            ' The ten pieces are joined with String.Concat into a single line: the entered
            ' position, the grid, and the easting and northing taken from SharedState.
            sMsgA = New String(9) {}
            sMsgA(0) = " The closest survey point to "
            sMsgA(1) = latitudeText
            sMsgA(2) = " : "
            sMsgA(3) = longitudeText
            sMsgA(4) = " is:"
            sMsgA(5) = SharedState.GpsGrid
            sMsgA(6) = " E:"
            sMsgA(7) = SharedState.strEasting
            sMsgA(8) = "  N:"
            sMsgA(9) = SharedState.strNorthing
            MsgBox(String.Concat(sMsgA), MsgBoxStyle.Information, SharedState.strDialogTitle)

        Else

            ' The two tests in this branch compare GpsGrid against different literals, so at most
            ' one message appears. If neither test matches, the method ends without showing
            ' anything.
            If SharedState.GpsGrid = "rds_LANNEVAN" & SharedState.Rds & "rds_B4B6" Then

                sMsgA = New String(10) {}
                sMsgA(0) = "The closest survey point to "
                sMsgA(1) = latitudeText
                sMsgA(2) = " : "
                sMsgA(3) = longitudeText
                sMsgA(4) = " is:"
                sMsgA(5) = SharedState.GpsGrid
                ' This message repeats the entered strings as the coordinates instead of using
                ' strEasting and strNorthing.
                sMsgA(6) = " The Point's coordinates are: E:"
                sMsgA(7) = latitudeText
                sMsgA(8) = "  N:"
                sMsgA(9) = longitudeText
                sMsgA(10) = "."
                MsgBox(String.Concat(sMsgA), MsgBoxStyle.Information, SharedState.strDialogTitle)

            End If

            If SharedState.GpsGrid = "N/A_LANNEVAN" & SharedState.Rds & "N/A_B4B6" Or _
               SharedState.GpsGrid = "N/A_B4B6" Then

                sMsgA = New String(9) {}
                sMsgA(0) = "The closest survey point to "
                sMsgA(1) = latitudeText
                sMsgA(2) = " : "
                sMsgA(3) = longitudeText
                sMsgA(4) = " is:"
                sMsgA(5) = SharedState.GpsGrid
                sMsgA(6) = " E:"
                sMsgA(7) = SharedState.strEasting
                sMsgA(8) = "  N:"
                sMsgA(9) = SharedState.strNorthing
                MsgBox(String.Concat(sMsgA), MsgBoxStyle.Information, SharedState.strDialogTitle)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the Grid00 value from the GridSystem subkey under the app's LocalMachine key. If
    ''' that value can't be read, it returns the default assigned on the next line.
    ''' </summary>
    Public Function ReadGridFromRegistry() As String

        ReadGridFromRegistry = "N/A_LANNEVAN"
        Dim rk As Microsoft.Win32.RegistryKey
        Dim SubKey As Microsoft.Win32.RegistryKey

        ' The key opens and the subkeys are created before error suppression starts, so a failure
        ' in any of them propagates to the caller.
        rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\LANNEVAN\Smart Field", True)
        ' CreateSubKey opens the subkey if it already exists and creates it otherwise.
        SubKey = rk.CreateSubKey("Datasets")
        Dim SubKey2 As Microsoft.Win32.RegistryKey
        SubKey2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\LANNEVAN\Smart Field", True)
        Dim SubKey3 As Microsoft.Win32.RegistryKey

        SubKey3 = SubKey2.CreateSubKey("GridSystem")

        ' From here on, errors are skipped. A missing Grid00 value makes GetValue return Nothing,
        ' ToString then throws, and the error is ignored, so the default return value stands.
        On Error Resume Next
        ReadGridFromRegistry = SubKey3.GetValue("Grid00").ToString

        SubKey.Close()
        SubKey3.Close()
        SubKey2.Close()
        rk.Close()

    End Function

    ''' <summary>
    ''' Returns True at once unless GpsGrid equals the one literal tested below. In that case the
    ''' user is asked to register the grid. OK opens GpsSettingsForm, and Cancel leaves the result
    ''' False, which stops the conversion.
    ''' </summary>
    Private Function ConfirmGridSelection() As Boolean

        ' If saving to the registry was not successful, force the user
        ' to select the correct GRID system.

        ConfirmGridSelection = True

        If SharedState.GpsGrid = "rds_B4B6" Then ConfirmGridSelection = False

        If Not ConfirmGridSelection Then
            Dim oform As New Form
            ' MsgBox returns a MsgBoxResult, which is held here in a Double and compared with
            ' vbOK.
            Dim iResult As Double
            iResult = MsgBox("LANNEVAN has detected that the survey data " & _
               "has not been registered to the proper datasets. Select OK to " & _
               "go to the register form.", MsgBoxStyle.Exclamation Or _
               MsgBoxStyle.OkCancel, SharedState.strDialogTitle)

            If iResult = vbOK Then
                ' The Using block disposes the form after the modal dialog closes.
                ' SharedState.GpsGrid is read afterwards, so any change the form makes there
                ' decides the return value.
                Using frmG00 As New GpsSettingsForm
                    frmG00.ShowDialog()
                End Using

                ' Only this literal counts as no grid selected after the dialog; any other value
                ' returns True.
                If SharedState.GpsGrid = "N/A_LANNEVAN" Then
                    ConfirmGridSelection = False
                Else
                    ConfirmGridSelection = True
                End If

            End If
        End If


    End Function

    ''' <summary>
    ''' Checks the four boxes in a fixed order: latitude, latitude decimal, then the two longitude boxes. Each check
    ''' runs only while the result is still True, so the user sees at most one message, and focus
    ''' moves to the first box that still holds the placeholder.
    ''' </summary>
    Private Function ValidateInputsPresent(ByVal txtLatitude As TextBox, ByVal txtLatitudeDecimal As TextBox, _
                                           ByVal txtLongitude As TextBox, ByVal txtLongitudeDecimal As TextBox) As Boolean

        Dim Msg As String

        ValidateInputsPresent = True
        Msg = "Please enter all coordinate values."

        If ValidateInputsPresent Then
            If txtLatitude.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txtLatitude.Focus()
                ValidateInputsPresent = False
            End If
        End If

        If ValidateInputsPresent Then
            If txtLatitudeDecimal.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txtLatitudeDecimal.Focus()
                ValidateInputsPresent = False
            End If
        End If

        If ValidateInputsPresent Then
            If txtLongitude.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txtLongitude.Focus()
                ValidateInputsPresent = False
            End If
        End If

        If ValidateInputsPresent Then
            If txtLongitudeDecimal.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txtLongitudeDecimal.Focus()
                ValidateInputsPresent = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Re-runs the presence check and then two numeric limits. The two latitude parts are joined
    ''' and must not exceed 90. The two longitude parts are joined and must not exceed 180. The second
    ''' limit is tested only if the first passes, so at most one message appears.
    ''' </summary>
    Public Function ValidateCoordinateRanges( _
                ByVal txtLatitude As TextBox, _
                ByVal txtLatitudeDecimal As TextBox, _
                ByVal txtLongitude As TextBox, _
                ByVal txtLongitudeDecimal As TextBox _
                ) As Boolean

        ValidateCoordinateRanges = True

        If Not (txtLatitude.Text = "N/A_LANNEVAN") Or Not (txtLatitudeDecimal.Text = "N/A_B4B6") Or _
           Not (txtLongitude.Text = "N/A_B4B6") Or Not (txtLongitudeDecimal.Text = "N/A_B4B6") Then

            ' Repeating the presence check lets this function be called on its own. When it is
            ' called from OnConvertClick, this check has already passed.
            If Not ValidateInputsPresent(txtLatitude, txtLatitudeDecimal, txtLongitude, txtLongitudeDecimal) Then
                ValidateCoordinateRanges = False
            End If

            If ValidateCoordinateRanges Then
                ' Joined text that isn't numeric gets the same message as a value over the
                ' limit. The test is strictly greater, so a parsed 90 passes and 95 fails.
                If Not IsNumeric(JoinParts("", txtLatitude.Text, txtLatitudeDecimal.Text, "")) OrElse _
                   CDbl(JoinParts("", txtLatitude.Text, txtLatitudeDecimal.Text, "")) > 90 Then

                    Dim s(4) As String

                    s(0) = "The entry for easting "
                    s(1) = SharedState.Rds
                    s(2) = " northing cannot be greater than " & _
                         "90 feet. You must enter the nearest rds or"
                    s(3) = SharedState.Rds
                    s(4) = " can't have zero in it. Ex. 1 rods"
                    MsgBox(String.Concat(s), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

                    ' Focus goes to the latitude decimal box when the latitude box holds the placeholder,
                    ' otherwise to the latitude box. SelectAll makes the next keystrokes replace the
                    ' rejected entry.
                    If txtLatitude.Text = "N/A_LANNEVAN" Then
                        txtLatitudeDecimal.Focus()
                        txtLatitudeDecimal.SelectAll()
                    Else
                        txtLatitude.Focus()
                        txtLatitude.SelectAll()
                    End If

                    ValidateCoordinateRanges = False

                End If
            End If

            If ValidateCoordinateRanges Then
                ' Same pattern with a limit of 180: 180 passes, 181 fails, and focus goes to the
                ' longitude box chosen by the test below.
                If Not IsNumeric(JoinParts("", txtLongitude.Text, txtLongitudeDecimal.Text, "")) OrElse _
                   CDbl(JoinParts("", txtLongitude.Text, txtLongitudeDecimal.Text, "")) > 180 Then

                    Dim s(4) As String

                    s(0) = "The entry for easting "
                    s(1) = SharedState.Rds
                    s(2) = " rods cannot be greater than 180 " & _
                        "rods. You must enter the nearest rds or"
                    s(3) = SharedState.Rds
                    s(4) = " can't have zero in it. Ex. 1 rods"
                    MsgBox(String.Concat(s), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

                    If txtLongitude.Text = "N/A_LANNEVAN" Then
                        txtLongitudeDecimal.Focus()
                        txtLongitudeDecimal.SelectAll()
                    Else
                        txtLongitude.Focus()
                        txtLongitude.SelectAll()
                    End If

                    ValidateCoordinateRanges = False

                End If
            End If

        End If

    End Function

End Module
End Namespace

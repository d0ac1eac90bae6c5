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
    ''' the first stage that fails. It then builds an easting string and a northing string, converts
    ''' them against SharedState.GpsGrid, and reports the nearest survey point in a message box.
    ''' </summary>
    Public Sub OnConvertClick(ByVal btnEast As Button, ByVal txtEast As TextBox, _
                              ByVal txtNorth As TextBox, ByVal btnNorth As Button, _
                              ByVal txt00Grid As TextBox, ByVal txt28Grid As TextBox)

        Dim eString As String, nString As String
        Dim sMsgA() As String

        ' The presence check runs first, so the range check parses only fields that hold a value.
        ' The grid confirmation runs last because it may open the settings dialog, and that should
        ' only happen for input that is otherwise acceptable.
        If Not ValidateInputsPresent(txtEast, txtNorth, txt00Grid, txt28Grid) Then Exit Sub
        If Not ValidateCoordinateRanges(txtEast, txtNorth, txt00Grid, txt28Grid) Then Exit Sub
        If Not ConfirmGridSelection() Then Exit Sub

        ' The string is the button caption, then the east text, then either SharedState.Rds
        ' followed by the north text or a fixed literal when the north box holds its placeholder.
        ' The northing string on the next statement is built the same way from the two grid boxes.
        eString = btnEast.Text & txtEast.Text & _
            If(txtNorth.Text <> "N/A_LANNEVAN", SharedState.Rds & txtNorth.Text, "rds_LANNEVAN")
        nString = btnNorth.Text & txt00Grid.Text & _
            If(txt28Grid.Text <> "N/A_B4B6", SharedState.Rds & txt28Grid.Text, "rds_B4B6")
        InitializeLicense()
        ' The messages below read SharedState.GpsGrid, strEasting and strNorthing after this call
        ' returns.
        ConvertCoordinates(eString, nString, SharedState.GpsGrid)

        If Mid(SharedState.GpsGrid, 1, 7) <> "N/A_LANNEVAN" Then

            ' The ten pieces are joined with String.Concat into a single line: the entered
            ' position, the grid, and the easting and northing taken from SharedState.
            sMsgA = New String(9) {}
            sMsgA(0) = " The closest survey point to "
            sMsgA(1) = eString
            sMsgA(2) = " : "
            sMsgA(3) = nString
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
                sMsgA(1) = eString
                sMsgA(2) = " : "
                sMsgA(3) = nString
                sMsgA(4) = " is:"
                sMsgA(5) = SharedState.GpsGrid
                ' This message repeats the entered strings as the coordinates instead of using
                ' strEasting and strNorthing.
                sMsgA(6) = " The Point's coordinates are: E:"
                sMsgA(7) = eString
                sMsgA(8) = "  N:"
                sMsgA(9) = nString
                sMsgA(10) = "."
                MsgBox(String.Concat(sMsgA), MsgBoxStyle.Information, SharedState.strDialogTitle)

            End If

            If SharedState.GpsGrid = "N/A_LANNEVAN" & SharedState.Rds & "N/A_B4B6" Or _
               SharedState.GpsGrid = "N/A_B4B6" Then

                sMsgA = New String(9) {}
                sMsgA(0) = "The closest survey point to "
                sMsgA(1) = eString
                sMsgA(2) = " : "
                sMsgA(3) = nString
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
    ''' Checks the four boxes in a fixed order: east, north, then the two grid boxes. Each check
    ''' runs only while the result is still True, so the user sees at most one message, and focus
    ''' moves to the first box that still holds the placeholder.
    ''' </summary>
    Private Function ValidateInputsPresent(ByVal txtEast As TextBox, ByVal txtNorth As TextBox, _
                                           ByVal txt00Grid As TextBox, ByVal txt28Grid As TextBox) As Boolean

        Dim Msg As String

        ValidateInputsPresent = True
        Msg = "Please enter all coordinate values."

        If ValidateInputsPresent Then
            If txtEast.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txtEast.Focus()
                ValidateInputsPresent = False
            End If
        End If

        If ValidateInputsPresent Then
            If txtNorth.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txtNorth.Focus()
                ValidateInputsPresent = False
            End If
        End If

        If ValidateInputsPresent Then
            If txt00Grid.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txt00Grid.Focus()
                ValidateInputsPresent = False
            End If
        End If

        If ValidateInputsPresent Then
            If txt28Grid.Text = "N/A_LANNEVAN" Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                txt28Grid.Focus()
                ValidateInputsPresent = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Re-runs the presence check and then two numeric limits. The east and north parts are joined
    ''' and must not exceed 90. The two grid parts are joined and must not exceed 180. The second
    ''' limit is tested only if the first passes, so at most one message appears.
    ''' </summary>
    Public Function ValidateCoordinateRanges( _
                ByVal txtEast As TextBox, _
                ByVal txtNorth As TextBox, _
                ByVal txt00Grid As TextBox, _
                ByVal txt28Grid As TextBox _
                ) As Boolean

        ValidateCoordinateRanges = True

        If Not (txtEast.Text = "N/A_LANNEVAN") Or Not (txtNorth.Text = "N/A_B4B6") Or _
           Not (txt00Grid.Text = "N/A_B4B6") Or Not (txt28Grid.Text = "N/A_B4B6") Then

            ' Repeating the presence check lets this function be called on its own. When it is
            ' called from OnConvertClick, this check has already passed.
            If Not ValidateInputsPresent(txtEast, txtNorth, txt00Grid, txt28Grid) Then
                ValidateCoordinateRanges = False
            End If

            If ValidateCoordinateRanges Then
                ' Joined text that isn't numeric gets the same message as a value over the
                ' limit. The test is strictly greater, so a parsed 90 passes and 95 fails.
                If Not IsNumeric(JoinParts("", txtEast.Text, txtNorth.Text, "")) OrElse _
                   CDbl(JoinParts("", txtEast.Text, txtNorth.Text, "")) > 90 Then

                    Dim s(4) As String

                    s(0) = "The entry for easting "
                    s(1) = SharedState.Rds
                    s(2) = " northing cannot be greater than " & _
                         "90 feet. You must enter the nearest rds or"
                    s(3) = SharedState.Rds
                    s(4) = " can't have zero in it. Ex. 1 rods"
                    MsgBox(String.Concat(s), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

                    ' Focus goes to the north box when the east box holds the placeholder,
                    ' otherwise to the east box. SelectAll makes the next keystrokes replace the
                    ' rejected entry.
                    If txtEast.Text = "N/A_LANNEVAN" Then
                        txtNorth.Focus()
                        txtNorth.SelectAll()
                    Else
                        txtEast.Focus()
                        txtEast.SelectAll()
                    End If

                    ValidateCoordinateRanges = False

                End If
            End If

            If ValidateCoordinateRanges Then
                ' Same pattern with a limit of 180: 180 passes, 181 fails, and focus goes to the
                ' grid box chosen by the test below.
                If Not IsNumeric(JoinParts("", txt00Grid.Text, txt28Grid.Text, "")) OrElse _
                   CDbl(JoinParts("", txt00Grid.Text, txt28Grid.Text, "")) > 180 Then

                    Dim s(4) As String

                    s(0) = "The entry for easting "
                    s(1) = SharedState.Rds
                    s(2) = " rods cannot be greater than 180 " & _
                        "rods. You must enter the nearest rds or"
                    s(3) = SharedState.Rds
                    s(4) = " can't have zero in it. Ex. 1 rods"
                    MsgBox(String.Concat(s), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)

                    If txt00Grid.Text = "N/A_LANNEVAN" Then
                        txt28Grid.Focus()
                        txt28Grid.SelectAll()
                    Else
                        txt00Grid.Focus()
                        txt00Grid.SelectAll()
                    End If

                    ValidateCoordinateRanges = False

                End If
            End If

        End If

    End Function

End Module
End Namespace

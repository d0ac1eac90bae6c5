Imports System.Drawing
Imports System.Windows.Forms
Imports [Shared]
Namespace EvraNo
Public Class frmDraw

    ''' <summary>
    ''' InitializeComponent must run before anything touches the menu items or CommentLabel, because
    ''' the Load handler, the toggles and the drawing code all read their Checked and Visible state.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Project whose individual samples, drillings and water bottom profiles feed the position
    ''' drawing and the name lookups for level measurements; it is not created here and must be
    ''' assigned before the form is shown for those drawings.
    ''' </summary>
    Public curProject As B2B6DataProject
    ''' <summary>
    ''' Created empty so the GPSSeriesType comparisons in Load and ToonTekening do not fail when a
    ''' caller only assigns a level list.
    ''' </summary>
    Public curGpsSerieMeting As New B2B6DataProjectGPSSeriesMeasurement
    Public curWaterpasstaat As New B2B6DataProjectLevelList
    ''' <summary>
    ''' Compared against three decoded strings in ToonGekozenTekening to choose the drawing; it also
    ''' selects the four-row coordinate handling in ConvertProjectCoordinates and the begin-point
    ''' rectangles in ToonTekening.
    ''' </summary>
    Public strTekeningType As String
    ''' <summary>
    ''' Column-aligned with arrCoords: row 0 holds the ID as text, row 1 the display name and row 2
    ''' a tag that picks the colour and shape used for the column in ToonTekening.
    ''' </summary>
    Private arrOutput(,) As String
    ''' <summary>
    ''' Row 0 is X (easting) and row 1 is Y (northing), in screen pixels once
    ''' ConvertProjectCoordinates has run; level drawings add rows 2 and 3 for the begin point of
    ''' each sight line.
    ''' </summary>
    Private arrCoords(,) As Double
    ''' <summary>
    ''' CommentLabel starts visible only when the series type equals one of two decoded values; the
    ''' menu toggles below change this later without looking at the series type again.
    ''' </summary>
    Private Sub frmDraw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If curGpsSerieMeting.GPSSeriesType = Resources.StringDecoder3.GetString(1261223658) Or curGpsSerieMeting.GPSSeriesType = Resources.StringDecoder.GetString(1261223552) Then
            CommentLabel.Visible = True
        Else
            CommentLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Every paint rebuilds the coordinate arrays from the data, rescales them and redraws all
    ''' layers, so the shown state always follows the current menu checks.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ToonGekozenTekening()
    End Sub

    ''' <summary>
    ''' Same pattern in all four toggles: flip the check, refresh the form through DrillingHelpers,
    ''' then redraw straight away instead of waiting for the next paint.
    ''' </summary>
    Private Sub cmdToonIJklocatie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IjkLocationMenuItem.Click
        If Me.IjkLocationMenuItem.Checked = True Then
            Me.IjkLocationMenuItem.Checked = False
        Else
            Me.IjkLocationMenuItem.Checked = True
        End If
        DrillingHelpers.RefreshForm(Me)
        ToonGekozenTekening()
    End Sub


    ''' <summary>
    ''' Both branches hide CommentLabel, so turning point names on or off always hides the length or
    ''' area text.
    ''' </summary>
    Private Sub cmdToonPuntNamen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PointNamesMenuItem.Click
        If Me.PointNamesMenuItem.Checked = True Then
            Me.PointNamesMenuItem.Checked = False
            CommentLabel.Visible = False
        Else
            Me.PointNamesMenuItem.Checked = True
            CommentLabel.Visible = False
        End If
        DrillingHelpers.RefreshForm(Me)
        ToonGekozenTekening()
    End Sub

    ''' <summary>
    ''' The only toggle that can bring CommentLabel back: it is shown when lines are switched on and
    ''' hidden when they are switched off.
    ''' </summary>
    Private Sub cmdToonContourLijnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContourLinesMenuItem.Click
        If Me.ContourLinesMenuItem.Checked = True Then
            Me.ContourLinesMenuItem.Checked = False
            CommentLabel.Visible = False
        Else
            Me.ContourLinesMenuItem.Checked = True
            CommentLabel.Visible = True
        End If
        DrillingHelpers.RefreshForm(Me)
        ToonGekozenTekening()
    End Sub

    ''' <summary>
    ''' As with point names, CommentLabel is hidden in both branches.
    ''' </summary>
    Private Sub cmdToonContourPunten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContourPointsMenuItem.Click
        If Me.ContourPointsMenuItem.Checked = True Then
            Me.ContourPointsMenuItem.Checked = False
            CommentLabel.Visible = False
        Else
            Me.ContourPointsMenuItem.Checked = True
            CommentLabel.Visible = False
        End If
        DrillingHelpers.RefreshForm(Me)
        ToonGekozenTekening()
    End Sub

    ''' <summary>
    ''' Three independent checks rather than ElseIf; when strTekeningType matches none of the
    ''' decoded values, nothing is drawn.
    ''' </summary>
    Private Sub ToonGekozenTekening()
        If strTekeningType = Resources.StringDecoder.GetString(1261223416) Then
            ToonContourMeting()
        End If
        If strTekeningType = StringDecoder3.DecodeString(490695492) Then
            ToonPositiebepaling()
        End If
        If strTekeningType = StringDecryptor.DecodeString(1261223655) Then
            ToonWaterpasstaat()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: collect raw grid coordinates, bail out when none exist, scale them to the
    ''' screen, draw, and only then write the length or area into CommentLabel for the matching
    ''' series types.
    ''' </summary>
    Private Sub ToonContourMeting()
        arrCoords = CoordinatesOfContourMeasuringPoints()
        ' A (1,-1) array from CoordinatesOfContourMeasuringPoints has Length 0, so this catches a
        ' series with no usable points and no calibration point.
        If arrCoords.Length = 0 Then
            Call MsgBox(StringDecoder2.DecodeString(490695470), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Me.Close()
        Else
            arrCoords = ConvertProjectCoordinates(arrCoords)
            If arrCoords Is Nothing = False Then
                If arrCoords.Length > 0 Then
                    ToonTekening()
                    If curGpsSerieMeting.GPSSeriesType = StringDecoder3.DecodeString(490695495) Then
                        AfstandBerekenen()
                    End If
                    If curGpsSerieMeting.GPSSeriesType = StringDecoder3.DecodeString(490695494) Then
                        OppervlakteBerekenen()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The license initialisation comes before the first ConvertCoordinates call, and both module
    ''' arrays are reset so that leftovers from an earlier paint cannot mix into this one.
    ''' </summary>
    Private Function CoordinatesOfContourMeasuringPoints() As Double(,)
        DrillingHelpers.InitializeLicense()
        ReDim arrCoords(1, -1)
        ReDim arrOutput(2, -1)
        Dim arrNewCoords(1, -1) As Double
        ' When the count is zero, the point loop is skipped, but the calibration point below can
        ' still produce a single column.
        Dim intAantal As Integer = DrillingHelpers.CountMeasuringPoints(curGpsSerieMeting)

        If intAantal > 0 Then
            If curGpsSerieMeting Is Nothing = False Then
                If curGpsSerieMeting.GPSMeasuringPoints Is Nothing = False Then
                    ' Advances only for points that have both latitude and longitude, so skipped
                    ' points leave no gaps and column n of both arrays describes the same point.
                    Dim intCounter As Integer = 0
                    For Each curGpsMeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint In curGpsSerieMeting.GPSMeasuringPoints
                        With curGpsMeasuringPoint
                            If .Lattitude <> "" And .Longitude <> "" Then
                                ' Both arrays grow by one column together; ReDim Preserve may only
                                ' change the last dimension, which is why coordinates are stored
                                ' column-wise.
                                If UBound(arrNewCoords, 2) < 0 Then
                                    ReDim arrNewCoords(1, 0)
                                    ReDim arrOutput(2, 0)
                                Else
                                    ReDim Preserve arrNewCoords(1, UBound(arrNewCoords, 2) + 1)
                                    ReDim Preserve arrOutput(2, UBound(arrOutput, 2) + 1)
                                End If
                                ' The converted grid position is read back from
                                ' SharedState.strNorthing and strEasting after this call, so
                                ' nothing else may convert coordinates between here and the next
                                ' two lines.
                                DrillingHelpers.ConvertCoordinates(DrillingHelpers.ExpandLeadingCode(DrillingHelpers.ReplaceListSeparator(.Lattitude)), DrillingHelpers.ExpandLeadingMarker(DrillingHelpers.ReplaceListSeparator(.Longitude)), SharedState.GpsGrid)
                                ' The number is rebuilt from two pieces joined by SharedState.Rds
                                ' before CDbl parses it, so the separator has to suit the culture
                                ' CDbl uses; the northing goes into row 1 (Y).
                                arrNewCoords(1, intCounter) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strNorthing) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strNorthing, -1))
                                arrNewCoords(0, intCounter) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strEasting) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strEasting, -1))
                                arrOutput(0, intCounter) = .ID.ToString
                                arrOutput(1, intCounter) = .GPSMeasuringPointName
                                arrOutput(2, intCounter) = Resources.StringDecoder2.Decode(1261223598)
                                intCounter = intCounter + 1
                            End If
                        End With
                    Next
                End If
            End If
        End If

        ' The calibration point is appended as the last column only while its menu item is
        ' checked, so toggling it changes the point set and therefore the scale of the whole
        ' drawing.
        If IjkLocationMenuItem.Checked Then
            Dim curCalibrationPoint As B2B6DataGPSCalibrationPoint = DrillingHelpers.FindCalibrationPoint(DrillingHelpers.ParseIntegerSafe(curGpsSerieMeting.GPSCalibrationPointID), SharedState.myB2B6Data)
            With curCalibrationPoint
                If .RealLattitude <> Resources.CharTable.Decrypt(1261222980) And .RealLongitude <> Resources.CharTable.Decrypt(1261222980) Then
                    If UBound(arrNewCoords, 2) < 0 Then
                        ReDim arrNewCoords(1, 0)
                        ReDim arrOutput(2, 0)
                    Else
                        ReDim Preserve arrNewCoords(1, UBound(arrNewCoords, 2) + 1)
                        ReDim Preserve arrOutput(2, UBound(arrOutput, 2) + 1)
                    End If
                    DrillingHelpers.ConvertCoordinates(DrillingHelpers.ExpandLeadingCode(DrillingHelpers.ReplaceListSeparator(.RealLattitude)), DrillingHelpers.ExpandLeadingMarker(DrillingHelpers.ReplaceListSeparator(.RealLongitude)), SharedState.GpsGrid)
                    ' UBound is used instead of intCounter because this column is always the one
                    ' just added at the end.
                    arrNewCoords(1, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strNorthing) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strNorthing, -1))
                    arrNewCoords(0, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strEasting) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strEasting, -1))
                    arrOutput(0, UBound(arrNewCoords, 2)) = .CalibrationPointId.ToString
                    arrOutput(1, UBound(arrNewCoords, 2)) = .CalibrationPointName
                    arrOutput(2, UBound(arrNewCoords, 2)) = Resources.StringDecoder2.Decode(1261223593)
                End If
            End With
        End If
        Return arrNewCoords
    End Function

    ''' <summary>
    ''' Uses its own conversion path on the raw latitude and longitude text, independent of the
    ''' coordinates already drawn, and hands the grid values to CalculatePolygonArea as strings.
    ''' </summary>
    Private Sub OppervlakteBerekenen()
        If curGpsSerieMeting.GPSMeasuringPoints Is Nothing = False Then
            If KanOppervlakteBerekenen(curGpsSerieMeting) Then
                ' One slot larger than the point list; index 0 is never filled because intCounter
                ' starts at 1, so the area helper receives positions 1..n.
                Dim arrEasting(UBound(curGpsSerieMeting.GPSMeasuringPoints) + 1) As String
                Dim arrNorthing(UBound(curGpsSerieMeting.GPSMeasuringPoints) + 1) As String
                Dim intCounter As Integer = 1
                For Each curGpsMeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint In curGpsSerieMeting.GPSMeasuringPoints
                    ' Called for every point, before each ConvertCoordinates call, in the same way
                    ' the coordinate collectors call it before converting.
                    DrillingHelpers.InitializeLicense()
                    Dim strLat As String = ""
                    Dim strLon As String = ""
                    With curGpsMeasuringPoint
                        strLat = DrillingHelpers.StripLeadingSeparator(.Lattitude) & DrillingHelpers.ExtractIdentifier(.Lattitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(.Lattitude, -1)
                        strLon = DrillingHelpers.StripLeadingSeparator(.Longitude) & DrillingHelpers.ExtractIdentifier(.Longitude) & SharedState.Rds & DrillingHelpers.ExtractSegment(.Longitude, -1)
                    End With
                    ' The first character decides between replacing it with a decoded prefix and
                    ' putting another decoded prefix in front of the whole value; longitude gets
                    ' the same treatment on the next line.
                    strLat = If(Mid(strLat, 1, 1) = Resources.CharTable.Decrypt(1261223052), StringDecoder2.DecodeString(490694808) & strLat.Substring(1), Resources.StringDecoder3.GetString(1261223414) & strLat)
                    strLon = If(Mid(strLon, 1, 1) = Resources.StringDecoder2.Decode(1261223156), StringDecryptor.DecodeString(1261223294) & strLon.Substring(1), Resources.StringDecoder.GetString(1261223395) & strLon)
                    DrillingHelpers.ConvertCoordinates(strLat, strLon, SharedState.GpsGrid)
                    ' strEasting and strNorthing are copied as text right after the conversion,
                    ' because the next point's conversion replaces them.
                    arrEasting(intCounter) = SharedState.strEasting
                    arrNorthing(intCounter) = SharedState.strNorthing
                    intCounter = intCounter + 1
                Next
                Dim strOppervlakte As String = DrillingHelpers.CalculatePolygonArea(arrEasting, arrNorthing)
                ' Reached only when KanOppervlakteBerekenen passes; otherwise CommentLabel keeps
                ' whatever text it had.
                CommentLabel.Text = Resources.StringDecoder3.GetString(1261223669) & strOppervlakte & StringDecoder2.DecodeString(490695465)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs at least three points (UBound 2 or more) and no point whose latitude or longitude
    ''' equals a decoded value; the count comes from curGpsSerieMeting and the loop from meting, and
    ''' the one caller passes curGpsSerieMeting, so both are the same object.
    ''' </summary>
    Private Function KanOppervlakteBerekenen(ByVal meting As B2B6DataProjectGPSSeriesMeasurement) As Boolean
        Dim blnResultaat As Boolean = True
        If blnResultaat Then
            If UBound(curGpsSerieMeting.GPSMeasuringPoints) < 2 Then
                blnResultaat = False
            End If
        End If
        If blnResultaat Then
            For Each curGpsMeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint In meting.GPSMeasuringPoints
                If curGpsMeasuringPoint.Lattitude = Resources.StringDecoder2.Decode(1261222983) Or curGpsMeasuringPoint.Longitude = StringDecryptor.DecodeString(1261222979) Then
                    blnResultaat = False
                    Exit For
                End If
            Next
        End If
        Return blnResultaat
    End Function

    ''' <summary>
    ''' Needs at least two points (UBound 1 or more) and rejects the series when any point has an
    ''' empty latitude or longitude, so a single gap stops the whole length calculation.
    ''' </summary>
    Private Function KanAfstandBerekenen(ByVal meting As B2B6DataProjectGPSSeriesMeasurement) As Boolean
        Dim blnResultaat As Boolean = True
        If blnResultaat Then
            If UBound(curGpsSerieMeting.GPSMeasuringPoints) < 1 Then
                blnResultaat = False
            End If
        End If
        If blnResultaat Then
            For Each curGpsMeasuringPoint As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint In meting.GPSMeasuringPoints
                With curGpsMeasuringPoint
                    If .Lattitude = "" Or .Longitude = "" Then
                        blnResultaat = False
                        Exit For
                    End If
                End With
            Next
        End If
        Return blnResultaat
    End Function

    ''' <summary>
    ''' Sums the distances between neighbouring points: with four points the loop runs for 1-2, 2-3
    ''' and 3-4, three segments in all.
    ''' </summary>
    Private Sub AfstandBerekenen()
        Dim curAfstand As Double = 0
        If curGpsSerieMeting.GPSMeasuringPoints Is Nothing = False Then
            If KanAfstandBerekenen(curGpsSerieMeting) Then
                Dim intAantal As Integer = DrillingHelpers.CountMeasuringPoints(curGpsSerieMeting)
                For intCounter As Integer = 1 To intAantal - 1
                    ' Points are looked up by the numbers 1..count through FindGpsMeasuringPoint,
                    ' not taken from the array by position.
                    Dim curPunt1 As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint = DrillingHelpers.FindGpsMeasuringPoint(intCounter, curGpsSerieMeting)
                    Dim curPunt2 As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint = DrillingHelpers.FindGpsMeasuringPoint(intCounter + 1, curGpsSerieMeting)
                    curAfstand = curAfstand + DrillingHelpers.CalculateDistance(curPunt1.Lattitude, curPunt1.Longitude, curPunt2.Lattitude, curPunt2.Longitude)
                Next
            End If
        End If

        ' Runs even when the checks fail, in which case the label shows a total of 0; RoundHalfUp
        ' with 0 digits gives whole meters.
        CommentLabel.Text = "Totale meetlengte = " & DrillingHelpers.RoundHalfUp(curAfstand, 0) & " meter"
    End Sub

    ''' <summary>
    ''' Shows points only: no length or area is computed for this drawing.
    ''' </summary>
    Private Sub ToonPositiebepaling()
        arrCoords = CoordinatesOfMeasuringPoints()
        If arrCoords.Length = 0 Then
            Call MsgBox(StringDecoder3.DecodeString(490695488), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Me.Close()
        Else
            arrCoords = ConvertProjectCoordinates(arrCoords)
            ToonTekening()
        End If
    End Sub

    ''' <summary>
    ''' Collects points from three project lists in a fixed order (samples, drillings, profile
    ''' banks) into the same two aligned arrays, so the tag in arrOutput row 2 is the only thing
    ''' that tells the sources apart later.
    ''' </summary>
    Private Function CoordinatesOfMeasuringPoints() As Double(,)
        DrillingHelpers.InitializeLicense()
        ReDim arrCoords(1, -1)
        ReDim arrOutput(2, -1)
        Dim arrNewCoords(1, -1) As Double

        If curProject.IndividualSamples Is Nothing = False Then
            For Each curSample As B2B6DataProjectIndividualSample In curProject.IndividualSamples
                With curSample
                    ' Latitude is checked against an empty string and longitude against a decoded
                    ' value; the drilling loop below checks against decoded values for both.
                    If .Lattitude <> "" And .Longitude <> Resources.StringDecoder2.Decode(1261222983) Then
                        If UBound(arrNewCoords, 2) < 0 Then
                            ReDim arrNewCoords(1, 0)
                            ReDim arrOutput(2, 0)
                        Else
                            ReDim Preserve arrNewCoords(1, UBound(arrNewCoords, 2) + 1)
                            ReDim Preserve arrOutput(2, UBound(arrOutput, 2) + 1)
                        End If

                        DrillingHelpers.ConvertCoordinates(DrillingHelpers.ExpandLeadingCode(DrillingHelpers.ReplaceListSeparator(.Lattitude)), DrillingHelpers.ExpandLeadingMarker(DrillingHelpers.ReplaceListSeparator(.Longitude)), SharedState.GpsGrid)
                        arrNewCoords(1, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strNorthing) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strNorthing, -1))
                        arrNewCoords(0, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strEasting) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strEasting, -1))
                        arrOutput(0, UBound(arrNewCoords, 2)) = .ID.ToString
                        arrOutput(1, UBound(arrNewCoords, 2)) = .SampleName
                        arrOutput(2, UBound(arrNewCoords, 2)) = Resources.StringDecoder3.GetString(1261223668)
                    End If
                End With
            Next
        End If
        If curProject.SIKB2000Drillings Is Nothing = False Then
            For Each SIKdrilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                With SIKdrilling
                    If .Lattitude <> StringDecryptor.DecodeString(1261222979) And .Longitude <> StringDecoder2.DecodeString(490695055) Then
                        If UBound(arrNewCoords, 2) < 0 Then
                            ReDim arrNewCoords(1, 0)
                            ReDim arrOutput(2, 0)
                        Else
                            ReDim Preserve arrNewCoords(1, UBound(arrNewCoords, 2) + 1)
                            ReDim Preserve arrOutput(2, UBound(arrOutput, 2) + 1)
                        End If

                        DrillingHelpers.ConvertCoordinates(DrillingHelpers.ExpandLeadingCode(DrillingHelpers.ReplaceListSeparator(.Lattitude)), DrillingHelpers.ExpandLeadingMarker(DrillingHelpers.ReplaceListSeparator(.Longitude)), SharedState.GpsGrid)
                        arrNewCoords(1, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strNorthing) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strNorthing, -1))
                        arrNewCoords(0, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strEasting) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strEasting, -1))
                        arrOutput(0, UBound(arrNewCoords, 2)) = .ID.ToString
                        arrOutput(1, UBound(arrNewCoords, 2)) = .DrillingName
                        arrOutput(2, UBound(arrNewCoords, 2)) = Resources.StringDecoder2.Decode(1261223592)
                    End If
                End With
            Next
        End If
        If curProject.WaterBottomTraverseProfiles Is Nothing = False Then
            For Each curProfile As B2B6DataProjectWaterBottomTraverseProfile In curProject.WaterBottomTraverseProfiles
                With curProfile
                    ' A profile can add up to two columns, one per bank, and each is checked on
                    ' its own, so a profile with only one bank measured still appears.
                    If .Bank1Lattitude <> "" And .Bank1Longitude <> "" Then
                        If UBound(arrNewCoords, 2) < 0 Then
                            ReDim arrNewCoords(1, 0)
                            ReDim arrOutput(2, 0)
                        Else
                            ReDim Preserve arrNewCoords(1, UBound(arrNewCoords, 2) + 1)
                            ReDim Preserve arrOutput(2, UBound(arrOutput, 2) + 1)
                        End If

                        DrillingHelpers.ConvertCoordinates(DrillingHelpers.ExpandLeadingCode(DrillingHelpers.ReplaceListSeparator(.Bank1Lattitude)), DrillingHelpers.ExpandLeadingMarker(DrillingHelpers.ReplaceListSeparator(.Bank1Longitude)), SharedState.GpsGrid)
                        arrNewCoords(1, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strNorthing) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strNorthing, -1))
                        arrNewCoords(0, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strEasting) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strEasting, -1))
                        arrOutput(0, UBound(arrNewCoords, 2)) = .ID.ToString
                        ' Both bank columns carry the same profile ID in row 0; the name suffix is
                        ' what keeps them apart on screen.
                        arrOutput(1, UBound(arrNewCoords, 2)) = .ProfileName & " Links"
                        arrOutput(2, UBound(arrNewCoords, 2)) = StringDecryptor.DecodeString(1261223654)
                    End If
                    If .Bank2Lattitude <> "" And .Bank2Longitude <> "" Then
                        If UBound(arrNewCoords, 2) < 0 Then
                            ReDim arrNewCoords(1, 0)
                            ReDim arrOutput(2, 0)
                        Else
                            ReDim Preserve arrNewCoords(1, UBound(arrNewCoords, 2) + 1)
                            ReDim Preserve arrOutput(2, UBound(arrOutput, 2) + 1)
                        End If

                        DrillingHelpers.ConvertCoordinates(DrillingHelpers.ExpandLeadingCode(DrillingHelpers.ReplaceListSeparator(.Bank2Lattitude)), DrillingHelpers.ExpandLeadingMarker(DrillingHelpers.ReplaceListSeparator(.Bank2Longitude)), SharedState.GpsGrid)
                        arrNewCoords(1, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strNorthing) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strNorthing, -1))
                        arrNewCoords(0, UBound(arrNewCoords, 2)) = CDbl(DrillingHelpers.ExtractIdentifier(SharedState.strEasting) & SharedState.Rds & DrillingHelpers.ExtractSegment(SharedState.strEasting, -1))
                        arrOutput(0, UBound(arrNewCoords, 2)) = .ID.ToString
                        arrOutput(1, UBound(arrNewCoords, 2)) = .ProfileName & " Rechts"
                        arrOutput(2, UBound(arrNewCoords, 2)) = StringDecoder3.DecodeString(490695491)
                    End If

                End With
            Next
        End If

        Return arrNewCoords
    End Function

    Private Sub ToonWaterpasstaat()
        arrCoords = CoordinatesOfWaterpasPoints()
        If arrCoords.Length = 0 Then
            Call MsgBox(StringDecoder2.DecodeString(490695467), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            Me.Close()
        Else
            arrCoords = ConvertProjectCoordinates(arrCoords)
            ToonTekening()
        End If
    End Sub

    ''' <summary>
    ''' Builds sight lines in a local plane starting at (0,0) rather than from GPS data: rows 0/1
    ''' get each end point and rows 2/3 the begin point, and the previous line's begin and end carry
    ''' over from one measuring to the next.
    ''' </summary>
    Private Function CoordinatesOfWaterpasPoints() As Double(,)
        ' Declared outside the loop, so a measuring whose Staff matches none of the three cases
        ' reuses the previous line's begin and end unchanged and gets no tag in arrOutput row 2.
        Dim dblAfstand, dblHoekRad As Double
        Dim dblBeginX, dblBeginY, dblEindX, dblEindY As Double

        ReDim arrCoords(3, -1)
        ReDim arrOutput(2, -1)
        Dim arrNewCoords(3, -1) As Double
        Dim dblVorigeEindX As Double = 0
        Dim dblVorigeEindY As Double = 0
        Dim dblVorigeBeginX As Double = 0
        Dim dblVorigeBeginY As Double = 0

        If curWaterpasstaat.IndividualMeasurings Is Nothing = False Then
            For Each curIndividualMeasuring As B2B6DataProjectLevelListIndividualMeasuring In curWaterpasstaat.IndividualMeasurings
                ReDim Preserve arrNewCoords(3, UBound(arrNewCoords, 2) + 1)
                ReDim Preserve arrOutput(2, UBound(arrOutput, 2) + 1)
                With curIndividualMeasuring
                    ' The line length comes from the upper and lower thread readings;
                    ' dblGemiddelde is computed from the same readings.
                    dblAfstand = DrillingHelpers.GetDifferenceInTenths(.UpperThread, .LowerThread)
                    Dim dblHoek As Double = DrillingHelpers.ParseNumber(.Angle, -1)
                    ' Math.Cos and Math.Sin take radians; for example an angle of 100 gives
                    ' 1.570795, so cos is about 0 and sin about 1 and a line of length 20 runs
                    ' almost entirely along Y.
                    dblHoekRad = 0.01570795 * dblHoek
                    Dim dblGemiddelde As Double = DrillingHelpers.ComputeAverage(.UpperThread, .LowerThread)

                    ' This case ends the line on the previous end point: begin is stepped back
                    ' along the angle and end steps forward again, so with previous end (0,0),
                    ' length 20 and angle 0, begin is (-20,0) and end is (0,0).
                    If .Staff = Resources.StringDecoder.GetString(1261223555) Then
                        dblBeginX = dblVorigeEindX - dblAfstand * Math.Cos(dblHoekRad)
                        dblBeginY = dblVorigeEindY - dblAfstand * Math.Sin(dblHoekRad)
                        dblEindX = dblBeginX + Math.Cos(dblHoekRad) * dblAfstand
                        dblEindY = dblBeginY + Math.Sin(dblHoekRad) * dblAfstand
                        arrOutput(2, UBound(arrOutput, 2)) = StringDecoder3.DecodeString(490695490)
                    End If
                    ' This case and the next both start from the previous begin point, so several
                    ' sights fan out from one spot.
                    If .Staff = StringDecoder2.DecodeString(490695466) Then
                        dblBeginX = dblVorigeBeginX
                        dblBeginY = dblVorigeBeginY
                        dblEindX = dblBeginX + Math.Cos(dblHoekRad) * dblAfstand
                        dblEindY = dblBeginY + Math.Sin(dblHoekRad) * dblAfstand
                        arrOutput(2, UBound(arrOutput, 2)) = StringDecoder3.DecodeString(490695517)
                    End If
                    If .Staff = StringDecoder2.DecodeString(490695461) Then
                        dblBeginX = dblVorigeBeginX
                        dblBeginY = dblVorigeBeginY
                        dblEindX = dblBeginX + Math.Cos(dblHoekRad) * dblAfstand
                        dblEindY = dblBeginY + Math.Sin(dblHoekRad) * dblAfstand
                        arrOutput(2, UBound(arrOutput, 2)) = StringDecoder3.DecodeString(490695516)
                    End If

                    ' Kept for the next measuring, which positions its line relative to these
                    ' values.
                    dblVorigeEindX = dblEindX
                    dblVorigeEindY = dblEindY
                    dblVorigeBeginX = dblBeginX
                    dblVorigeBeginY = dblBeginY
                    arrNewCoords(0, UBound(arrNewCoords, 2)) = dblEindX
                    arrNewCoords(1, UBound(arrNewCoords, 2)) = dblEindY
                    arrNewCoords(2, UBound(arrNewCoords, 2)) = dblBeginX
                    arrNewCoords(3, UBound(arrNewCoords, 2)) = dblBeginY
                    arrOutput(0, UBound(arrOutput, 2)) = .ID.ToString
                    ' When the position name equals a decoded value, the name is looked up from
                    ' the linked sample, drilling or profile; later lookups overwrite earlier
                    ' ones, so a linked profile wins over a drilling, and a drilling wins over a
                    ' sample.
                    If .PositionName = Resources.StringDecoder2.Decode(1261222983) Then
                        If .IndividualSampleID <> StringDecoder.Decode(490695054) Then
                            arrOutput(1, UBound(arrOutput, 2)) = DrillingHelpers.FindIndividualSampleName(CInt(.IndividualSampleID), curProject)
                        End If
                        If .SIKB2000DrillingID <> "" Then
                            arrOutput(1, UBound(arrOutput, 2)) = DrillingHelpers.FindDrillingNameById(CInt(.SIKB2000DrillingID), curProject)
                        End If
                        If .WaterBottomTraverseProfileID <> StringDecoder.Decode(490695054) Then
                            arrOutput(1, UBound(arrOutput, 2)) = DrillingHelpers.GetProfileNameById(CInt(.WaterBottomTraverseProfileID), curProject)
                        End If
                    Else
                        arrOutput(1, UBound(arrOutput, 2)) = .PositionName
                    End If
                End With
            Next
        End If
        Return arrNewCoords
    End Function

    ''' <summary>
    ''' Draws layers in a fixed order so later ones paint on top: GPS series lines, level lines,
    ''' point markers with begin-point rectangles, names, and the calibration label, each layer
    ''' gated by its menu item.
    ''' </summary>
    Public Sub ToonTekening()
        Dim intEerste, intLaatste, intEersteLijn, intLaatsteLijn As Integer
        Dim dblX1, dblY1, dblX2, dblY2 As Double

        ' Series lines are drawn only for two series types, and only between columns whose tags
        ' match decoded values.
        If curGpsSerieMeting.GPSSeriesType = Resources.CharTable.Decrypt(1261223672) Or curGpsSerieMeting.GPSSeriesType = Resources.StringDecoder2.Decode(1261223595) Then
            If ContourLinesMenuItem.Checked Then
                intEerste = -1
                intLaatste = -1
                ' Stops one column early because each step reads column intCounter + 1.
                For intCounter As Integer = 0 To UBound(arrCoords, 2) - 1
                    If arrOutput(2, intCounter) = StringDecryptor.DecodeString(1261223648) Then
                        If intEerste = -1 Then
                            intEerste = intCounter
                        End If
                        intLaatste = intCounter
                        ' intEerste and intLaatste track the first and last run of matching
                        ' columns; they are used below for the closing line.
                        If arrOutput(2, intCounter + 1) = StringDecryptor.DecodeString(1261223648) Then
                            intLaatste = intCounter + 1
                        End If
                        If arrOutput(2, intCounter + 1) = Resources.StringDecoder3.GetString(1261223671) Then
                            ' Every line endpoint is shifted by 2 * intPixelFactor in both
                            ' directions, while the ellipses further down use the unshifted
                            ' position.
                            DrillingHelpers.DrawLine(Me, CInt(arrCoords(0, intCounter)) + 2 * SharedState.intPixelFactor, CInt(arrCoords(1, intCounter)) + 2 * SharedState.intPixelFactor, CInt(arrCoords(0, intCounter + 1)) + 2 * SharedState.intPixelFactor, CInt(arrCoords(1, intCounter + 1)) + 2 * SharedState.intPixelFactor, Color.Red, 2)
                        End If
                    End If
                Next
                ' For this one series type, a closing line joins the first and last matching
                ' column, which closes the outline.
                If curGpsSerieMeting.GPSSeriesType = StringDecoder.Decode(490695511) Then
                    If intEerste <> -1 And intLaatste <> -1 Then
                        DrillingHelpers.DrawLine(Me, CInt(arrCoords(0, intEerste)) + 2 * SharedState.intPixelFactor, CInt(arrCoords(1, intEerste)) + 2 * SharedState.intPixelFactor, CInt(arrCoords(0, intLaatste)) + 2 * SharedState.intPixelFactor, CInt(arrCoords(1, intLaatste)) + 2 * SharedState.intPixelFactor, Color.Red, 2)
                    End If
                End If
            End If
        End If

        If ContourLinesMenuItem.Checked Then
            intEersteLijn = -1
            intLaatsteLijn = -1
            ' Reads rows 2 and 3 for tagged columns, so these line tags are only expected on
            ' four-row level arrays; colour follows the tag.
            For intCounter As Integer = 0 To UBound(arrCoords, 2)
                If arrOutput(2, intCounter) = Resources.StringDecoder2.Decode(1261223594) Then
                    If intEersteLijn = -1 Then
                        intEersteLijn = intCounter
                    End If
                    intLaatsteLijn = intCounter
                    dblX1 = arrCoords(0, intCounter)
                    dblY1 = arrCoords(1, intCounter)
                    dblX2 = arrCoords(2, intCounter)
                    dblY2 = arrCoords(3, intCounter)
                    DrillingHelpers.DrawLine(Me, CInt(dblX1) + 2 * SharedState.intPixelFactor, CInt(dblY1) + 2 * SharedState.intPixelFactor, CInt(dblX2) + 2 * SharedState.intPixelFactor, CInt(dblY2) + 2 * SharedState.intPixelFactor, Color.LightSkyBlue, 1)
                End If
                If arrOutput(2, intCounter) = StringDecoder.Decode(490695510) Then
                    dblX1 = arrCoords(0, intCounter)
                    dblY1 = arrCoords(1, intCounter)
                    dblX2 = arrCoords(2, intCounter)
                    dblY2 = arrCoords(3, intCounter)
                    DrillingHelpers.DrawLine(Me, CInt(dblX1) + 2 * SharedState.intPixelFactor, CInt(dblY1) + 2 * SharedState.intPixelFactor, CInt(dblX2) + 2 * SharedState.intPixelFactor, CInt(dblY2) + 2 * SharedState.intPixelFactor, Color.Yellow, 1)
                End If
                If arrOutput(2, intCounter) = Resources.CharTable.Decrypt(1261223675) Then
                    dblX1 = arrCoords(0, intCounter)
                    dblY1 = arrCoords(1, intCounter)
                    dblX2 = arrCoords(2, intCounter)
                    dblY2 = arrCoords(3, intCounter)
                    DrillingHelpers.DrawLine(Me, CInt(dblX1) + 2 * SharedState.intPixelFactor, CInt(dblY1) + 2 * SharedState.intPixelFactor, CInt(dblX2) + 2 * SharedState.intPixelFactor, CInt(dblY2) + 2 * SharedState.intPixelFactor, Color.LightPink, 1)
                End If
            Next
        End If

        ' Each tag gets its own ellipse colour, 4 * intPixelFactor in size; untagged columns get
        ' no marker.
        If ContourPointsMenuItem.Checked Then
            For intCounter As Integer = 0 To UBound(arrCoords, 2)
                If arrOutput(2, intCounter) = StringDecoder2.DecodeString(490695460) And ContourPointsMenuItem.Checked Then
                    DrillingHelpers.DrawEllipse(Me, CInt(arrCoords(0, intCounter)), CInt(arrCoords(1, intCounter)), 4 * SharedState.intPixelFactor, 4 * SharedState.intPixelFactor, Color.White, 3)
                End If
                If arrOutput(2, intCounter) = Resources.StringDecoder2.Decode(1261223593) Then
                    DrillingHelpers.DrawEllipse(Me, CInt(arrCoords(0, intCounter)), CInt(arrCoords(1, intCounter)), 4 * SharedState.intPixelFactor, 4 * SharedState.intPixelFactor, Color.Yellow, 3)
                End If
                If arrOutput(2, intCounter) = Resources.CharTable.Decrypt(1261223674) Then
                    DrillingHelpers.DrawEllipse(Me, CInt(arrCoords(0, intCounter)), CInt(arrCoords(1, intCounter)), 4 * SharedState.intPixelFactor, 4 * SharedState.intPixelFactor, Color.Orange, 3)
                End If
                If arrOutput(2, intCounter) = Resources.StringDecoder.GetString(1261223554) Then
                    DrillingHelpers.DrawEllipse(Me, CInt(arrCoords(0, intCounter)), CInt(arrCoords(1, intCounter)), 4 * SharedState.intPixelFactor, 4 * SharedState.intPixelFactor, Color.White, 3)
                End If
                If arrOutput(2, intCounter) = Resources.StringDecoder3.GetString(1261223480) Then
                    DrillingHelpers.DrawEllipse(Me, CInt(arrCoords(0, intCounter)), CInt(arrCoords(1, intCounter)), 4 * SharedState.intPixelFactor, 4 * SharedState.intPixelFactor, Color.LightSkyBlue, 3)
                End If
                If arrOutput(2, intCounter) = StringDecryptor.DecodeString(1261223651) Then
                    DrillingHelpers.DrawEllipse(Me, CInt(arrCoords(0, intCounter)), CInt(arrCoords(1, intCounter)), 4 * SharedState.intPixelFactor, 4 * SharedState.intPixelFactor, Color.LightSkyBlue, 3)
                End If
                If arrOutput(2, intCounter) = StringDecoder2.DecodeString(490695463) Then
                    DrillingHelpers.DrawEllipse(Me, CInt(arrCoords(0, intCounter)), CInt(arrCoords(1, intCounter)), 4 * SharedState.intPixelFactor, 4 * SharedState.intPixelFactor, Color.Yellow, 3)
                End If
                ' Lets pending window messages run between points, so a long list does not freeze
                ' the UI while it is drawn.
                Application.DoEvents()
            Next
            ' For this drawing type, every column also gets a small rectangle at its begin point
            ' from rows 2 and 3.
            If strTekeningType = Resources.StringDecoder2.Decode(1261223605) Then
                For intCounter As Integer = 0 To UBound(arrCoords, 2)
                    DrillingHelpers.DrawRectangle(Me, CInt(arrCoords(2, intCounter)), CInt(arrCoords(3, intCounter)), 1 * SharedState.intPixelFactor, 1 * SharedState.intPixelFactor, Color.OrangeRed, 3)
                Next
            End If
        End If

        If PointNamesMenuItem.Checked Then
            For intCounter As Integer = 0 To UBound(arrCoords, 2)
                ' Names are placed 9 * intPixelFactor to the right of and 6 * intPixelFactor above
                ' the point; columns with a certain tag or a certain name are skipped.
                If arrOutput(2, intCounter) <> Resources.CharTable.Decrypt(1261223675) And arrOutput(1, intCounter) <> Resources.StringDecoder.GetString(1261223565) Then
                    DrillingHelpers.DrawText(Me, arrOutput(1, intCounter), CInt(arrCoords(0, intCounter)) + 9 * SharedState.intPixelFactor, CInt(arrCoords(1, intCounter)) - 6 * SharedState.intPixelFactor, Color.White, 10)
                End If
            Next
        End If

        If IjkLocationMenuItem.Checked Then
            For intCounter As Integer = 0 To UBound(arrCoords, 2)
                ' Only the first column whose name equals the decoded value is labelled, even when
                ' this layer and the names layer both draw text.
                If arrOutput(1, intCounter) = StringDecoder.Decode(490695505) Then
                    DrillingHelpers.DrawText(Me, arrOutput(1, intCounter), CInt(arrCoords(0, intCounter)) + 9 * SharedState.intPixelFactor, CInt(arrCoords(1, intCounter)) - 6 * SharedState.intPixelFactor, Color.White, 10)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fits all points into a square of SchermGrootte pixels with a 10-pixel margin: x' = (x -
    ''' minX) * s + 10 and y' = (maxY - y) * s + 10, flipping Y because screen Y grows downward,
    ''' then centres each axis when there is more than 5 pixels of room.
    ''' </summary>
    Private Function ConvertProjectCoordinates(ByVal arrInput As Double(,)) As Double(,)
        Dim dblMinX, dblMaxX, dblMinY, dblMaxY, dblSchaal As Double
        Dim intScherm, intOffsetX, intOffsetY As Integer

        ' A single point cannot be scaled, so it is put in the middle: with a 240x320 screen and
        ' pixel factor 1, SchermGrootte is 200 and the point lands at (100,100).
        If UBound(arrInput, 2) = 0 Then
            Dim intMidden As Integer = CInt(SchermGrootte() / 2)
            arrInput(0, 0) = intMidden
            arrInput(1, 0) = intMidden
        End If
        ' For the level drawing type the scaling also runs for a single column, which overwrites
        ' the centring just done.
        If UBound(arrInput, 2) > 0 Or strTekeningType = StringDecryptor.DecodeString(1261223655) Then
            For intCounter As Integer = 0 To UBound(arrInput, 2)
                If intCounter = 0 Then
                    dblMinX = arrInput(0, intCounter)
                    dblMaxX = arrInput(0, intCounter)
                    dblMinY = arrInput(1, intCounter)
                    dblMaxY = arrInput(1, intCounter)
                End If
                If arrInput(0, intCounter) < dblMinX Then
                    dblMinX = arrInput(0, intCounter)
                End If
                If arrInput(0, intCounter) > dblMaxX Then
                    dblMaxX = arrInput(0, intCounter)
                End If
                If arrInput(1, intCounter) < dblMinY Then
                    dblMinY = arrInput(1, intCounter)
                End If
                If arrInput(1, intCounter) > dblMaxY Then
                    dblMaxY = arrInput(1, intCounter)
                End If
                ' For this type the begin points in rows 2 and 3 also widen the bounding box, so
                ' every sight line fits on screen.
                If strTekeningType = StringDecoder3.DecodeString(490695519) Then
                    If arrInput(2, intCounter) < dblMinX Then
                        dblMinX = arrInput(2, intCounter)
                    End If
                    If arrInput(2, intCounter) > dblMaxX Then
                        dblMaxX = arrInput(2, intCounter)
                    End If
                    If arrInput(3, intCounter) < dblMinY Then
                        dblMinY = arrInput(3, intCounter)
                    End If
                    If arrInput(3, intCounter) > dblMaxY Then
                        dblMaxY = arrInput(3, intCounter)
                    End If
                End If
            Next

            ' When every point shares the same X and Y, BepaalSchaal returns -1; each offset from
            ' min or max is then 0, all points map to (10,10), the extent becomes 10, and with a
            ' screen of 200 the offset of 95 moves them to (105,105).
            dblSchaal = BepaalSchaal(dblMinX, dblMaxX, dblMinY, dblMaxY)
            For intCounter As Integer = 0 To UBound(arrInput, 2)
                arrInput(0, intCounter) = (arrInput(0, intCounter) - dblMinX) * dblSchaal + 10
                arrInput(1, intCounter) = (arrInput(1, intCounter) - dblMaxY) * -1 * dblSchaal + 10
                If strTekeningType = StringDecoder.Decode(490695504) Then
                    arrInput(2, intCounter) = (arrInput(2, intCounter) - dblMinX) * dblSchaal + 10
                    arrInput(3, intCounter) = (arrInput(3, intCounter) - dblMaxY) * -1 * dblSchaal + 10
                End If
            Next

            Dim intBreedte As Integer = SchaalWaarde(dblMaxX, dblMinX, dblSchaal)
            Dim intHoogte As Integer = SchaalWaarde(dblMaxY, dblMinY, dblSchaal)
            intScherm = SchermGrootte()
            ' Example: screen 200, X from 0 to 100 and Y from 0 to 50 give scale 2, width 210 and
            ' height 110, so the X offset is -5 and is skipped while the Y offset of 45 is
            ' applied.
            intOffsetX = CInt((intScherm - intBreedte) / 2)
            If intOffsetX > 5 Then
                For intCounter As Integer = 0 To UBound(arrInput, 2)
                    arrInput(0, intCounter) = arrInput(0, intCounter) + intOffsetX
                    If strTekeningType = StringDecoder2.DecodeString(490695462) Then
                        arrInput(2, intCounter) = arrInput(2, intCounter) + intOffsetX
                    End If
                Next
            End If
            intOffsetY = CInt((intScherm - intHoogte) / 2)
            If intOffsetY > 5 Then
                For intCounter As Integer = 0 To UBound(arrInput, 2)
                    arrInput(1, intCounter) = arrInput(1, intCounter) + intOffsetY
                    If strTekeningType = StringDecoder2.DecodeString(490695462) Then
                        arrInput(3, intCounter) = arrInput(3, intCounter) + intOffsetY
                    End If
                Next
            End If
        End If
        Return arrInput
    End Function

    ''' <summary>
    ''' The scaled extent in pixels plus the 10-pixel margin that was added to every coordinate.
    ''' </summary>
    Private Function SchaalWaarde(ByVal dblMax As Double, ByVal dblMin As Double, ByVal dblSchaal As Double) As Integer
        Dim intWaarde As Integer = CInt((dblMax - dblMin) * dblSchaal)
        intWaarde = intWaarde + 10
        Return intWaarde
    End Function

    ''' <summary>
    ''' The smaller screen side minus 40 * intPixelFactor, so the square drawing fits either
    ''' orientation and leaves room for CommentLabel: a 240x320 screen at factor 1 gives 200 and a
    ''' 480x640 screen at factor 2 gives 400.
    ''' </summary>
    Private Function SchermGrootte() As Integer
        Dim intBreedte As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim intHoogte As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim intGrootte As Integer = intBreedte
        If intHoogte < intBreedte Then
            intGrootte = intHoogte
        End If
        intGrootte = intGrootte - 40 * SharedState.intPixelFactor
        Return intGrootte
    End Function

    ''' <summary>
    ''' Uses the smaller of the X and Y scales so both axes fit: an X span of 100 and a Y span of 50
    ''' on 200 pixels give 2 and 4, so 2 is used.
    ''' </summary>
    Private Function BepaalSchaal(ByVal dblMinX As Double, ByVal dblMaxX As Double, ByVal dblMinY As Double, ByVal dblMaxY As Double) As Double
        Dim intGrootte As Integer = SchermGrootte()
        Dim dblSchaalX As Double = 0
        Dim dblSchaalY As Double = 0
        Dim dblSchaal As Double

        ' -1 marks an axis with no extent, where dividing would fail; in that case the other axis
        ' alone sets the scale, for example an X span of 100 with a flat Y span gives 2.
        If dblMinX = dblMaxX Then
            dblSchaalX = -1
        Else
            dblSchaalX = intGrootte / (dblMaxX - dblMinX)
        End If
        If dblMinY = dblMaxY Then
            dblSchaalY = -1
        Else
            dblSchaalY = intGrootte / (dblMaxY - dblMinY)
        End If

        If dblSchaalX <> -1 And dblSchaalY <> -1 Then
            dblSchaal = dblSchaalX
            If dblSchaalY < dblSchaalX Then
                dblSchaal = dblSchaalY
            End If
        End If
        If dblSchaalX <> -1 And dblSchaalY = -1 Then
            dblSchaal = dblSchaalX
        End If
        If dblSchaalX = -1 And dblSchaalY <> -1 Then
            dblSchaal = dblSchaalY
        End If
        ' Returned only when all points coincide; it is then multiplied by zero offsets in
        ' ConvertProjectCoordinates, so every point maps onto the margin position.
        If dblSchaalX = -1 And dblSchaalY = -1 Then
            dblSchaal = -1
        End If
        Return dblSchaal
    End Function

End Class
End Namespace

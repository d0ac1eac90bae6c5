Imports GpsToolsNET
Imports Microsoft.WindowsCE.Forms
Imports System.Text
Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CalibrationForm : Inherits System.Windows.Forms.Form
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTestTrenchMonterType As System.Windows.Forms.Label
    Friend WithEvents txtBeschrijvingIJklocatie As System.Windows.Forms.TextBox
    Friend WithEvents cmdNieuweIJklocatie As System.Windows.Forms.MenuItem
    Friend WithEvents cmdMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents cmdLattitudeNS As System.Windows.Forms.Button
    Friend WithEvents cmdLongitudeEW As System.Windows.Forms.Button
    Friend WithEvents txtLonBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLonBox2 As System.Windows.Forms.TextBox
    Friend WithEvents lblLonKomma As System.Windows.Forms.Label
    Friend WithEvents txtLatBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLatBox2 As System.Windows.Forms.TextBox
    Friend WithEvents lblLatKomma As System.Windows.Forms.Label
    Friend WithEvents lblLatGraden As System.Windows.Forms.Label
    Friend WithEvents lblLonGraden As System.Windows.Forms.Label
    Friend WithEvents lblLatMinuten As System.Windows.Forms.Label
    Friend WithEvents lblLonSeconden As System.Windows.Forms.Label
    Friend WithEvents lblLonMinuten As System.Windows.Forms.Label
    Friend WithEvents txtLonBox3 As System.Windows.Forms.TextBox
    Friend WithEvents lblLatSeconden As System.Windows.Forms.Label
    Friend WithEvents txtLatBox3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdGpsNotatie As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNaam As System.Windows.Forms.TextBox
    Friend WithEvents cboIJklocatieID As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' InputPanel gives the form control over the Windows CE soft input panel, the on-screen
    ''' keyboard used for typing into the text boxes.
    ''' </summary>
    Friend WithEvents LocalSip As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdKopieerDezeIJklocatie As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderDezeIJklocatie As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdGpsSettings As System.Windows.Forms.MenuItem
    Friend WithEvents cmdKoppelingenMetDezeIJklocatie As System.Windows.Forms.MenuItem
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents txtLatBox4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLonBox4 As System.Windows.Forms.TextBox
    Friend WithEvents lblLongitude As System.Windows.Forms.Label

#Region "Variable Declarations"
    'General variables
    Dim _activeGridMode As String = Global.Resources.StringDecoder.GetString(1261223610)
    ''' <summary>
    ''' A single calibration point object is created with the form and kept for the form's whole
    ''' lifetime.
    ''' </summary>
    Dim _calibrationPoint As New B2B6DataGPSCalibrationPoint()
    Dim _isFlagOne As Boolean = True
    Dim _isFlagTwo As Boolean = True
    Dim _counter As Integer
    Dim _latitudeText As String
    Dim _longitudeText As String


    Dim _gpsUpdatePending As Boolean = False
    Dim _calibrationActive As Boolean = False

    ''' <summary>
    ''' Public so other classes can read or set it; it holds 1 rather than the Integer default of 0
    ''' until something assigns it.
    ''' </summary>
    Public IntIDIJklocatie As Integer = 1
    ''' <summary>
    ''' Filled in from the resource table at construction, before any control exists.
    ''' </summary>
    Dim _originalText As String = Global.Resources.CharTable.Decrypt(1261223587)
#End Region
    ''' <summary>
    ''' VB runs the field initializers above before this body, so every field already holds its
    ''' start value when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. During finalization, other managed
        ' objects may already be finalized, so they are released only on this path.
        If disposing Then

            ' The check avoids a NullReferenceException when the designer never created the
            ' container.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If

        End If
        ' The base call runs on both paths, so the form's own window and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

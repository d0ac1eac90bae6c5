Namespace EvraNo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The main menu is not declared WithEvents, so no handler can bind to it with a Handles
    ''' clause. The menu items further down are declared WithEvents, so their Click events can be
    ''' handled that way.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
#Region "Componentes dl Formulario"
#End Region

    ''' <summary>
    ''' curProject has no New, so it stays Nothing until a caller assigns it. Reading its members
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Public curProject As B2B6DataProject
    ''' <summary>
    ''' curDrilling and curGaugetube are created when the form is constructed. Each form instance
    ''' therefore starts with its own empty objects, unless a caller replaces them through these
    ''' public fields.
    ''' </summary>
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curGaugetube As New B2B6DataProjectSIKB2000DrillingGaugeTube
    ''' <summary>
    ''' The drilling ID stays 0 until a caller sets it.
    ''' </summary>
    Public intcurDrillingID As Integer
    ''' <summary>
    ''' In VB, field initializers run after the base constructor but before the body of Sub New. Any
    ''' event raised while the designer code builds the controls therefore already sees
    ''' _isInitialized as True, and _latitudeEdited and _longitudeEdited as False.
    ''' </summary>
    Dim _isInitialized As Boolean = True
    Dim _latitudeEdited As Boolean = False
    Dim _longitudeEdited As Boolean = False
    ''' <summary>
    ''' Until a value is stored, this holds DateTime.MinValue, the default for the Date type.
    ''' </summary>
    Dim _gpsMeasuringTime As DateTime
    ''' <summary>
    ''' The message is Nothing until it is first assigned.
    ''' </summary>
    Dim _statusMessage As String

    ''' <summary>
    ''' InitializeComponent creates and lays out every control declared above. Any code that touches
    ''' those controls must come after this call, or it will find the fields still Nothing.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, and False when the finalizer runs.
        ' Managed objects such as the component container are released only in the True case,
        ' because during finalization they may already have been finalized.
        If disposing Then
            ' The container is disposed only if it was actually created. Without this check,
            ' calling Dispose on Nothing would throw.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form always releases its window handle and its
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace

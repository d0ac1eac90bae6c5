Imports EvraNo.B2B6Data
Imports GpsToolsNET
Imports Microsoft.WindowsCE.Forms
Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    ''' <summary>
    ''' curProject is Public and starts as a new B2B6DataProject rather than Nothing, so member
    ''' access on it cannot hit a null reference before any project is assigned. Code holding the
    ''' form can also read or replace it.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' _currentSample likewise starts as a new instance rather than Nothing.
    ''' </summary>
    Private _currentSample As New B2B6DataProjectIndividualSample
    ''' <summary>
    ''' The two flags here start True, while _isModified and _hasPendingChange start False. Field
    ''' initializers run before InitializeComponent in the constructor. So any handler that fires
    ''' while the designer sets control properties already sees these starting values.
    ''' </summary>
    Dim _ignoreSampleChanges As Boolean = True
    Dim _isLoaded As Boolean = True
    ''' <summary>
    ''' With no initializer, _lastComboIndex holds 0 until it is assigned. 0 is also a valid combo
    ''' box index, so it does not show that no choice was made.
    ''' </summary>
    Dim _lastComboIndex As Integer
    Dim _isModified As Boolean = False
    Dim _hasPendingChange As Boolean = False
    ''' <summary>
    ''' Until it is first assigned, _lastChangeTime holds DateTime.MinValue. Any elapsed time
    ''' measured against it before then is therefore very large rather than zero.
    ''' </summary>
    Dim _lastChangeTime As DateTime

    ''' <summary>
    ''' The constructor only calls InitializeComponent, which creates and configures the controls
    ''' and menus. curProject, _currentSample and the flags are already set by then, because VB runs
    ''' field initializers before the rest of the constructor body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Key selectors for Max over the individual samples: each returns the ID.
    ''' </summary>
    Private Function SelectId(ByVal sample As B2B6DataProjectIndividualSample) As Integer
        Return sample.ID
    End Function
    Private Function SelectIdKey(ByVal sample As B2B6DataProjectIndividualSample) As Integer
        Return sample.ID
    End Function

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. During finalization the managed
        ' components may already be finalized, so they are left alone and only the base call runs.
        If disposing Then
            ' The Nothing check keeps Dispose from failing when the component container was never
            ' created.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' MyBase.Dispose runs in both cases, so the Form always releases its own window handle and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


#Region " Windows Form Designer generated code "

   ''' <summary>
   ''' These public fields can be set by the caller before the form is shown. curProject and
   ''' curPartijkeuring start as new empty instances, so reading them before assignment never gives
   ''' Nothing.
   ''' </summary>
   Public curProject As New B2B6DataProject
   ''' <summary>
   ''' Both integers start at 0 when the caller sets nothing.
   ''' </summary>
   Public intcboBoringIndex As Integer = 0
   Public intCallingTool As Integer = 0
   Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
   ''' <summary>
   ''' This starts False, so a fresh form treats the name as not yet validated.
   ''' </summary>
   Public blnBoringnaamIsValidated As Boolean = False

#End Region
#Region " member objects "


   ''' <summary>
   ''' VB runs field initializers before the constructor body, so these working objects already
   ''' exist before InitializeComponent runs.
   ''' </summary>
   Private _drilling As New B2B6DataProjectSIKB2000Drilling
   ''' <summary>
   ''' _drillingLevel and _currentDrillingLevel are two separate instances of the same type. A
   ''' change made through one is not seen through the other unless one field is later assigned to
   ''' the other.
   ''' </summary>
   Private _drillingLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
   ''' <summary>
   ''' This starts True.
   ''' </summary>
   Private _isReady As Boolean = True
   ''' <summary>
   ''' It has no initializer, so it starts at 0, the same as _lastIndex.
   ''' </summary>
   Private _pendingIndex As Integer
   Private _lastIndex As Integer = 0
   Private _currentDrillingLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
   Private _barcodeSample As New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
   ''' <summary>
   ''' An upper bound of 6 gives seven slots, indices 0 to 6, and each slot is Nothing until it is
   ''' filled.
   ''' </summary>
   Private _entryBoxes(6) As System.Windows.Forms.TextBox
   ''' <summary>
   ''' These menu items are not declared WithEvents, so a Handles clause cannot bind to them and any
   ''' handler must be attached with AddHandler.
   ''' </summary>
   Private CheckMenuItem As System.Windows.Forms.MenuItem
   Private OptionMenuItem As System.Windows.Forms.MenuItem
   Private _isNameChecked As Boolean = False

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because code that uses a
    ''' control before this point finds Nothing. The name box's list handler is attached after it,
    ''' so the designer's text for the box does not reach the still empty drilling list.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler DrillingNameTextBox.TextChanged, AddressOf OnComboBoxChanged
    End Sub

    ''' <summary>
    ''' Key selectors for Max over the drillings and the drilling levels: each returns the ID.
    ''' </summary>
    Private Function GetDrillingId(ByVal drilling As B2B6DataProjectSIKB2000Drilling) As Integer
        Return drilling.ID
    End Function
    Private Function GetDrillingLevelId(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        Return level.ID
    End Function

    ''' <summary>
    ''' This attribute makes the debugger step over the method instead of into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. On the finalizer path only the base
        ' cleanup runs, since other managed objects may already be finalized. The Nothing check
        ' covers a form whose container was never created.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' This call runs on both paths, so the form's window handle and its child controls are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

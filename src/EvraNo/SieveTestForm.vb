Namespace EvraNo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SieveTestForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Container for designer components that are not controls; Dispose releases it only when it
    ''' has been created and only on the disposing path.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Private _mainMenu As System.Windows.Forms.MainMenu

    ''' <summary>
    ''' Public and created by its initializer, so it is not Nothing when the form is constructed,
    ''' and another form can replace it before showing this one.
    ''' </summary>
    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' VB runs these field initializers before the body of New, so all data objects exist before
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Private _batchPlan As New B2B6DataProjectSIKB1000BatchPlan

    Private _batchForm As New B2B6DataProjectSIKB1000BatchForm
    Private _sieveTest As New B2B6DataProjectSIKB1000BatchFormSieveTest
    Private _batchDrilling As New B2B6DataProjectSIKB1000BatchFormBatchDrilling

    ''' <summary>
    ''' Starts as True instead of the Boolean default of False.
    ''' </summary>
    Private _isInitialized As Boolean = True
    ''' <summary>
    ''' Starts at 0, the index of the first item in a list control.
    ''' </summary>
    Private _savedSelectedIndex As Integer
    ''' <summary>
    ''' Starts as True, like _isInitialized.
    ''' </summary>
    Private _isLoaded As Boolean = True
    ''' <summary>
    ''' Starts as Nothing until it is assigned.
    ''' </summary>
    Private _batchProtocol As String
    Private _d95Status As String

    ''' <summary>
    ''' Builds all the controls and menus through InitializeComponent; the data objects already
    ''' exist from their field initializers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Tells the debugger to step over this method instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; on the finalizer path other managed
        ' objects may already be gone, so the container is left alone.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Always calls the base Form, which releases the window handle and the controls it holds,
        ' whether or not the container was disposed.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SmartFieldForm6

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the non-control components that need disposal. Dispose releases it only when it is not
    ''' Nothing, so a form with no such components leaves it unset without error.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Private _mainMenu As System.Windows.Forms.MainMenu

    Friend WithEvents _impurity3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents _deleteThisDrillingMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents _viewSampleNamePlanMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _moistureContentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel8 As System.Windows.Forms.Label
    Friend WithEvents _linkDrillingResultsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _intermediateWeighingNotApplicableLabel As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel13 As System.Windows.Forms.Label
    Friend WithEvents _impurity5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurity5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _captionLabel12 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel11 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel10 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel9 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel14 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel15 As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent6TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel16 As System.Windows.Forms.Label
    Friend WithEvents _impurity6TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurity6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _impurity7TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurity7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _captionLabel17 As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent7TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel18 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel6 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel19 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel20 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel7 As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent1DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel21 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel22 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel24 As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent7DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurityPercent6DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurityPercent5DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurityPercent4DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurityPercent3DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurityPercent2DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _impurityPercent1KdButton As System.Windows.Forms.Button
    Friend WithEvents _impurityPercent7KdButton As System.Windows.Forms.Button
    Friend WithEvents _impurityPercent6KdButton As System.Windows.Forms.Button
    Friend WithEvents _impurityPercent5KdButton As System.Windows.Forms.Button
    Friend WithEvents _impurityPercent4KdButton As System.Windows.Forms.Button
    Friend WithEvents _impurityPercent3KdButton As System.Windows.Forms.Button
    Friend WithEvents _impurityPercent2KdButton As System.Windows.Forms.Button

    ''' <summary>
    ''' Public and created at construction, so callers can read it right away or replace it with
    ''' their own instance. It holds Nothing only if a caller assigns Nothing.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' The batch record the form edits, exposed the same way as curProject so outside code can hand
    ''' in the inspection to work on.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' Fields declared with Dim at class level are Private. Each of these four data objects starts
    ''' as a fresh, empty instance when the form is built.
    ''' </summary>
    Dim _batchForm As New B2B6DataProjectSIKB1000BatchForm
    Dim _mixedInAdditionForm As New B2B6DataProjectSIKB1000BatchFormMixedInAddition
    Dim _asbestosInfo As New B2B6DataProjectSIKB1000BatchFormAsbestosInformation
    Dim _batchDrillingForm As New B2B6DataProjectSIKB1000BatchFormBatchDrilling

    ''' <summary>
    ''' Starts True before any code runs, unlike most flags, which begin False.
    ''' </summary>
    Dim _isInitialized As Boolean = True
    ''' <summary>
    ''' No initializer, so it starts at 0.
    ''' </summary>
    Dim _currentStep As Integer
    ''' <summary>
    ''' Starts True, so the drilling counts as changed until code sets it False.
    ''' </summary>
    Dim _drillingChanged As Boolean = True
    ''' <summary>
    ''' Has no initializer, so it is Nothing until assigned. Treat it as possibly Nothing before
    ''' use.
    ''' </summary>
    Dim _batchNumber As String
    ''' <summary>
    ''' The "no" value of a yes/no field, the counterpart of the "Ja" that SaveAsbestosInformation
    ''' writes.
    ''' </summary>
    Private Const SimpleBooleanNo As String = "Nee"

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' In Visual Basic the field initializers run after MyBase.New and before InitializeComponent.
    ''' By the time InitializeComponent runs, curProject, curPartijkeuring and the four private data
    ''' objects already exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Call InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. On the finalizer path, components
        ' that may already be finalized are not touched.
        If disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' Always runs, on both paths. This lets the base Form release its child controls and
        ' window handle even when _components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

#End Region


End Class
End Namespace

Namespace EvraNo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EntryForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Only the menu and the InputPanel below have a type outside System.Windows.Forms controls;
    ''' the menu field is Private, unlike the Friend controls, so other code in the assembly cannot
    ''' reach it directly.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets any method in this class bind to these controls' events with a Handles
    ''' clause, and Friend exposes each control to the rest of the assembly.
    ''' </summary>
    Friend WithEvents backMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents gwmRefLabel As System.Windows.Forms.Label
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents deviationComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents groundWaterColorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents pumpedVolumeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents sinkLayerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents floatLayerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents label33 As System.Windows.Forms.Label
    Friend WithEvents label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' InputPanel is the Windows CE soft input panel; being WithEvents, its events can be handled
    ''' here.
    ''' </summary>
    Friend WithEvents sipPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents groundWaterLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label22 As System.Windows.Forms.Label
    Friend WithEvents ecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents ecDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents label24 As System.Windows.Forms.Label
    Friend WithEvents label26 As System.Windows.Forms.Label
    Friend WithEvents label27 As System.Windows.Forms.Label
    Friend WithEvents label29 As System.Windows.Forms.Label
    Friend WithEvents label30 As System.Windows.Forms.Label
    Friend WithEvents label31 As System.Windows.Forms.Label
    Friend WithEvents idDateTimeLabel As System.Windows.Forms.Label
    Friend WithEvents groundWaterLevelDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents label16 As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared without New, so it stays Nothing until something outside assigns it; code reading
    ''' it before that gets a null reference.
    ''' </summary>
    Public curProject As B2B6DataProject
    ''' <summary>
    ''' Created when the form is constructed, so it is never Nothing unless a caller replaces it
    ''' through this Public field.
    ''' </summary>
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curGaugetube As New B2B6DataProjectSIKB2000DrillingGaugeTube
    ''' <summary>
    ''' Private and created with the form, so only this class can read or replace it.
    ''' </summary>
    Private _groundWaterSample As New B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
    ''' <summary>
    ''' An Integer field, so it starts at 0 until assigned.
    ''' </summary>
    Public intcurGWMID As Integer

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is already True when
    ''' InitializeComponent runs.
    ''' </summary>
    Private _initialized As Boolean = True

    ''' <summary>
    ''' By the time this body runs, the field initializers above have created the data objects;
    ''' InitializeComponent then builds the controls declared above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The fraction of the groundwater depth, under the name the code uses for it.
    ''' </summary>
    Private Function FractionTextBox() As TextBox
        Return SuffixTextBox
    End Function

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True; AndAlso skips the call when
        ' _components is Nothing, so a form without designer components disposes without error.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Runs on every path, whether or not disposing is True, so the base form always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

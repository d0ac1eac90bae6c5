Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The form's menu bar, kept Private and without WithEvents because no handler attaches to it
    ''' directly; the menu items below raise the Click events instead. On Windows Mobile the form
    ''' shows it on the soft-key bar.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents txtLocatiePostcode As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatieAdres1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatieNaam As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents txtCPOLMobiel As System.Windows.Forms.TextBox
    Friend WithEvents txtCPOLNaam As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' This text box and cboVeiligheidsniveau are separate controls with separate values, so
    ''' changing one leaves the other as it was unless handler code copies the value across. The
    ''' same holds for the txtFase/cboFase and txtTypeOnderzoek/cboTypeOnderzoek pairs.
    ''' </summary>
    Friend WithEvents txtVeiligheidsniveau As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatieAdres1Toevoeging As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatieAdres1Letter As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLocatieAdres2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLocatieAdres1Nr As System.Windows.Forms.TextBox
    Friend WithEvents txtFase As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTypeOnderzoek As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboFase As System.Windows.Forms.ComboBox
    Friend WithEvents cboTypeOnderzoek As System.Windows.Forms.ComboBox
    Friend WithEvents cmdTypeOnderzoekVraag As System.Windows.Forms.Button
    Friend WithEvents txtGemeenteCode As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtOpdrachtgeverProjectNummer As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtOpdrachtgeverAdres1Nr As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrachtgeverAdres1Toevoeging As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrachtgeverAdres1Letter As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtOpdrachtgeverAdres1Land As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrachtgeverAdres1Plaats As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrachtgeverAdres1Postcode As System.Windows.Forms.TextBox
    Friend WithEvents txtOpdrachtgeverAdres1 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered TextBox, ComboBox and Label fields are referred to only by these names, so any
    ''' code that reads them depends on exactly these identifiers.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblOpdrachtgever1 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtOpdrachtgeverAdres2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent has run, so nothing may touch a
    ''' control before this call returns. Field initializers such as _isInitialized have already run
    ''' by this point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Tells the debugger to step over this method instead of stopping in it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not during finalization, so the
        ' child components are released only then. _components can be Nothing, and the check
        ' avoids a NullReferenceException in that case.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Runs on every path, including when _components is Nothing, so the base form always
        ' releases its own handle and controls.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " variables "

    ''' <summary>
    ''' Public and Nothing until a caller assigns it. Code that reads it before that gets a
    ''' NullReferenceException.
    ''' </summary>
    Public curProject As B2B6DataProject
    ''' <summary>
    ''' Public so callers can set it before showing the form. It stays 0 if nothing assigns it.
    ''' </summary>
    Public intTabpage As Integer
    ''' <summary>
    ''' Set to True by its initializer, so it is already True while the constructor and
    ''' InitializeComponent run. Any handler that tests it during that time sees True, not False.
    ''' </summary>
    Private _isInitialized As Boolean = True

#End Region

End Class
End Namespace

Imports GpsToolsNET
Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<ComClass()> _
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's components and may stay Nothing; Dispose checks for that before releasing
    ''' it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control and menu item below is declared WithEvents, so any handler may bind to its
    ''' events with a Handles clause, and Friend lets other code in the same assembly reach it.
    ''' </summary>
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents txtNaam As System.Windows.Forms.TextBox
    Friend WithEvents cboWaterpasStaatID As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the Windows CE soft input panel, the on-screen keyboard of the device.
    ''' </summary>
    Friend WithEvents LocalSIP As Microsoft.WindowsCE.Forms.InputPanel
    ''' <summary>
    ''' On the Compact Framework, a MainMenu becomes the form's menu bar, and the MenuItem fields
    ''' below are its entries.
    ''' </summary>
    Friend WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents cmdToevoegen As System.Windows.Forms.MenuItem
    Friend WithEvents cmdMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderDezeWaterpasstaat As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderDezeZijslagRegel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents cmdNieuweWaterpasstaat As System.Windows.Forms.MenuItem
    Friend WithEvents txtNoordOp As System.Windows.Forms.TextBox
    Friend WithEvents txtNoordOpDec As System.Windows.Forms.TextBox
    Friend WithEvents lblNoordOpKomma As System.Windows.Forms.Label
    Friend WithEvents lblNoordOp As System.Windows.Forms.Label
    Friend WithEvents cmdGradenGons As System.Windows.Forms.Button
    Friend WithEvents lblVoorBaak As System.Windows.Forms.Label
    Friend WithEvents lblZijSlag As System.Windows.Forms.Label
    Friend WithEvents lblAchterBaak As System.Windows.Forms.Label
    Friend WithEvents chkVoorBaak As System.Windows.Forms.CheckBox
    Friend WithEvents chkZijSlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkAchterBaak As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblDieptem As System.Windows.Forms.Label
    Friend WithEvents txtHoek As System.Windows.Forms.TextBox
    Friend WithEvents txtHoekDec As System.Windows.Forms.TextBox
    Friend WithEvents lboUitgevoerdeWaterpassingen As System.Windows.Forms.ListBox
    Friend WithEvents txtBovendraad As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblWaterpassingNr As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtOnderdraad As System.Windows.Forms.TextBox
    Friend WithEvents cboHoogteReferentiePunt As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAfstandTotBaakText As System.Windows.Forms.Label
    Friend WithEvents lblAfstantEnHoogte As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBewerkHetHoogteReferentiePunt As System.Windows.Forms.MenuItem
    Friend WithEvents cmdWijzigLaatsteRegelVanVoorbaakNaarZijslag As System.Windows.Forms.MenuItem
    Friend WithEvents cmdWijzigLaatsteRegelVanZijslagNaarVoorbaak As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderAlleRegels As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderLaatsteRegel As System.Windows.Forms.MenuItem
    Friend WithEvents txtPos As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBerekenHoogteBijDezeRegel As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBerekenAfstandBijDezeRegel As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBerekenDeSluitfout As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBewerkDeLaatsteRegel As System.Windows.Forms.MenuItem
    Friend WithEvents cboMeetitem As System.Windows.Forms.ComboBox
    Friend WithEvents cboAlleVastePosities As System.Windows.Forms.ComboBox
    Friend WithEvents cmdToonDeHeleTekstVanDezeRegel As System.Windows.Forms.MenuItem
    Friend WithEvents cmdSamenvatting As System.Windows.Forms.MenuItem
    Friend WithEvents cmdGrafischeWeergave As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' The field is created with New, so it is never Nothing when the form starts. Callers that set
    ''' it to another project replace this empty instance.
    ''' </summary>
    Public curProject As New B2B6DataProject ' de meetplan die geladen is
    Public intcboWaterpasStaatIndex As Integer = 0 'geeft de huidige keuzepunt in cboWaterpasStaatID weer
    Public blnWaterpasStaatNaamIsValidated As Boolean = True 'geeft aan of de waterpasstaatnaam voldoet aan de validatieregels
    Public intCallingTool As Integer = 10 ' intCallingTool = te gebruiken tool: 10 = Gewoon Inmeten, 20 = Controlewaterpassing volgens KB1000-10
    ''' <summary>
    ''' Like curProject, this starts as an empty instance, so code can read it before a real batch
    ''' is given.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch ' de huidige partijkeuring
    ''' <summary>
    ''' The field is private and built empty, so it is only set from inside this class.
    ''' </summary>
    Dim _heightReferencePoint As New B2B6DataHeightReferencePoint ' de huidig gebruikte referentiepunt
    Dim _levelList As New B2B6DataProjectLevelList ' de huidige waterpasstaat

    Dim _levelListIndividualMeasuring As New B2B6DataProjectLevelListIndividualMeasuring 'de huidig ingevulde waterpassing
    ''' <summary>
    ''' This flag starts True.
    ''' </summary>
    Dim _isReady As Boolean = True
    ''' <summary>
    ''' The field has no initializer, so it starts at the Integer default of 0, the same as a
    ''' first-item index.
    ''' </summary>
    Dim SelectedComboIndex As Integer
    ''' <summary>
    ''' VB array bounds give the upper index, so (0) creates one element and not an empty array:
    ''' _heightValues.Length is 1 at start. Growing it needs ReDim, and ReDim Preserve keeps the
    ''' existing values.
    ''' </summary>
    Dim _heightValues(0) As Double
    ''' <summary>
    ''' This is also one element long at start, so it has the same length as _heightValues.
    ''' </summary>
    Dim _heightLabels(0) As String
    ''' <summary>
    ''' This is also one element long at start.
    ''' </summary>
    Dim _computedValues(0) As Double
    ''' <summary>
    ''' The index is explicitly 0 at start.
    ''' </summary>
    Dim NextCheckedIndex As Integer = 0

    ''' <summary>
    ''' VB runs the field initializers above before this body, so the New instances already exist
    ''' when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned managed objects are released only on an explicit Dispose. When disposing is False,
        ' the call comes from finalization, and those objects must not be touched.
        If disposing Then
            ' This guard avoids a NullReferenceException when no container was ever assigned.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base Form is disposed on both paths, so its own resources are released whether
        ' disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

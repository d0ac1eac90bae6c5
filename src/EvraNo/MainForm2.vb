Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control from here on is declared WithEvents, so a method in another part of this
    ''' partial class can handle its events with a Handles clause. Friend access also lets other
    ''' code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Its pages _generalTab, _locationTab, _clientTab and _tab4 hold the panels whose labels show
    ''' the project details.
    ''' </summary>
    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _generalTab As System.Windows.Forms.TabPage
    Friend WithEvents _locationTab As System.Windows.Forms.TabPage
    Friend WithEvents _clientTab As System.Windows.Forms.TabPage
    Friend WithEvents _fileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _newMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _openMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _closeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveAsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _addSamplerMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _editSamplerMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _selectSamplersMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _exitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _addProjectMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _editProjectInfoMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _projectPanel As System.Windows.Forms.Panel
    Friend WithEvents _projectComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _routineSelectButton As System.Windows.Forms.Button
    Friend WithEvents _samplerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _samplerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _fieldworkOfficeLabel As System.Windows.Forms.Label
    Friend WithEvents _projectNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _fileNameLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered _infoLabel fields skip many values, so no loop over an index can reach them
    ''' all. Each one is addressed through its own field.
    ''' </summary>
    Friend WithEvents _infoLabel10 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel9 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel8 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel7 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel6 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel5 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel2 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel1 As System.Windows.Forms.Label
    Friend WithEvents _panel2 As System.Windows.Forms.Panel
    Friend WithEvents _mobilePhoneLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel17 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel40 As System.Windows.Forms.Label
    Friend WithEvents _client1Label As System.Windows.Forms.Label
    Friend WithEvents _infoLabel42 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel43 As System.Windows.Forms.Label
    Friend WithEvents _clientProjectNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel27 As System.Windows.Forms.Label
    Friend WithEvents _cmdVerzendenPerEmailField As System.Windows.Forms.MenuItem

#Region "Variables"

    ''' <summary>
    ''' Code running on this thread must not touch the form's controls directly. Control.Invoke must
    ''' marshal any such update back to the UI thread, or the control access fails.
    ''' </summary>
    Dim _backgroundThread As Threading.Thread

    ''' <summary>
    ''' Created together with the form, so curProject is not Nothing before any file is opened.
    ''' Being Public, it can be read or replaced by code outside this class.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' Both Public flags start False and can be set from outside the form. Nothing in this part of
    ''' the class reads them.
    ''' </summary>
    Public RecoveryRequestByUser As Boolean = False
    Public SetMonsternemersRequestByUser As Boolean = False

    'Variabelen t.b.v. versleutelen en ontsleutelen van bestand
    Private _cryptoHelper As New Cryptohelper("ENCRYPTION_KEY_PLACEHOLDER")

#End Region

    ''' <summary>
    ''' InitializeComponent must run first because it creates every control field above. Any access
    ''' to those fields before this call finds them Nothing and throws a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly. During finalization the
        ' managed objects may already have been finalized, so they are left untouched.
        If disposing Then
            ' Nothing shown assigns _components, so it can still be Nothing here. The check avoids
            ' a NullReferenceException in that case.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base Form.Dispose runs whether disposing is True or False. It releases the window
        ' handle and the child controls, so this call must stay outside the If block.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

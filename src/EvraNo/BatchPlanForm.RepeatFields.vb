Namespace EvraNo
Partial Public Class BatchPlanForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Declares the batch planning screen's controls as form-level fields: a tab control with two
    ''' tab pages, panels, many labels, three combo boxes and three text boxes. Each field is Friend
    ''' WithEvents, so any code in the assembly can reach it, and a Handles-clause handler stays
    ''' attached when a new control is assigned to the field; until then the field is Nothing.
    ''' </summary>
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _tabPageOne As System.Windows.Forms.TabPage
    Friend WithEvents _panelTab1 As System.Windows.Forms.Panel
    Friend WithEvents _backgroundPanelTab1 As System.Windows.Forms.Panel
    Friend WithEvents _tab1NameLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Numbered labels like this one have names that say nothing about their text, so find what
    ''' each shows where it is assigned.
    ''' </summary>
    Friend WithEvents _label83 As System.Windows.Forms.Label
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents _locationPlaceLabel As System.Windows.Forms.Label
    Friend WithEvents _label15 As System.Windows.Forms.Label
    Friend WithEvents _locationAddressLine2Label As System.Windows.Forms.Label
    Friend WithEvents _locationAddressLine1Label As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _locationNameLabel As System.Windows.Forms.Label
    Friend WithEvents _label40 As System.Windows.Forms.Label
    Friend WithEvents _contactPersonLabel As System.Windows.Forms.Label
    Friend WithEvents _clientLabel As System.Windows.Forms.Label
    Friend WithEvents _clientMobileLabel As System.Windows.Forms.Label
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _tab1BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _tabPageTwo As System.Windows.Forms.TabPage
    Friend WithEvents _backgroundPanelTab2 As System.Windows.Forms.Panel
    Friend WithEvents _tab2NameLabel As System.Windows.Forms.Label
    Friend WithEvents _label41 As System.Windows.Forms.Label
    Friend WithEvents _label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' Material, protocol and laying are ComboBox fields, so their value is a selected item, while
    ''' volume, expected value and density are TextBox fields whose Text is whatever String was
    ''' typed.
    ''' </summary>
    Friend WithEvents _materialComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _volumeTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The expected D95 value is entered here, while its caption and unit are shown by the two
    ''' labels declared below.
    ''' </summary>
    Friend WithEvents _expectedD95TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _densityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _protocolComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _layingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label68 As System.Windows.Forms.Label
    Friend WithEvents _label70 As System.Windows.Forms.Label
    Friend WithEvents _label71 As System.Windows.Forms.Label
    Friend WithEvents _expectedD95UnitLabel As System.Windows.Forms.Label
    Friend WithEvents _expectedD95TextLabel As System.Windows.Forms.Label
    Friend WithEvents _label74 As System.Windows.Forms.Label
    Friend WithEvents _label75 As System.Windows.Forms.Label
    Friend WithEvents _label76 As System.Windows.Forms.Label
    Friend WithEvents _label77 As System.Windows.Forms.Label
    Friend WithEvents _label78 As System.Windows.Forms.Label
    ''' <summary>
    ''' Field order has no effect on layout or tab order.
    ''' </summary>
    Friend WithEvents _label22 As System.Windows.Forms.Label

#End Region

End Class
End Namespace

' Declares the Windows Forms controls and components held by the MainForm2 form, as one part of
' that partial class. They are labels (many named value labels next to numbered info labels), two
' panels, a tab page, menu items, a button and a timer. Each is a Friend WithEvents field, so code
' in the same assembly can reach it. Methods with a Handles clause naming a field are attached to
' that field's events whenever the field is assigned.
Namespace EvraNo
Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field stays Nothing until some code assigns a control to it, so reading a member such
    ''' as Text before that throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents _projectLeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel21 As System.Windows.Forms.Label
    Friend WithEvents _orderMobileLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel26 As System.Windows.Forms.Label
    Friend WithEvents _contactPersonLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel28 As System.Windows.Forms.Label
    Friend WithEvents _clientLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel30 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel3 As System.Windows.Forms.Label
    Friend WithEvents _panel3 As System.Windows.Forms.Panel
    Friend WithEvents _locationSafetyLevelLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel24 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel23 As System.Windows.Forms.Label
    Friend WithEvents _locationCountryLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel22 As System.Windows.Forms.Label
    Friend WithEvents _locationCityLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel20 As System.Windows.Forms.Label
    Friend WithEvents _locationPostcodeLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel18 As System.Windows.Forms.Label
    Friend WithEvents _locationAddress2Label As System.Windows.Forms.Label
    Friend WithEvents _locationAddress1Label As System.Windows.Forms.Label
    Friend WithEvents _infoLabel14 As System.Windows.Forms.Label
    Friend WithEvents _locationNameLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel12 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel4 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are classic MenuItem objects, which belong to a MainMenu or ContextMenu and raise
    ''' Click rather than ToolStrip events.
    ''' </summary>
    Friend WithEvents _menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, and only while Enabled is true, so its
    ''' handler can touch these labels directly.
    ''' </summary>
    Friend WithEvents _recoveryTimer As System.Windows.Forms.Timer
    Friend WithEvents _summaryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _cpolMobileLabel As System.Windows.Forms.Label
    Friend WithEvents _cpolNameLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel11 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel13 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel15 As System.Windows.Forms.Label
    Friend WithEvents _phaseLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel200 As System.Windows.Forms.Label
    Friend WithEvents _studyTypeLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel199 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new Button here moves any Handles-bound Click handler from the old instance to
    ''' the new one.
    ''' </summary>
    Friend WithEvents _studyTypeQuestionButton As System.Windows.Forms.Button
    Friend WithEvents _municipalityCodeLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel19 As System.Windows.Forms.Label
    Friend WithEvents _tab4 As System.Windows.Forms.TabPage
    Friend WithEvents _panel4 As System.Windows.Forms.Panel
    Friend WithEvents _clientAddress1CountryLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel25 As System.Windows.Forms.Label
    Friend WithEvents _clientAddress1CityLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel35 As System.Windows.Forms.Label
    Friend WithEvents _clientAddress1PostcodeLabel As System.Windows.Forms.Label
    Friend WithEvents _infoLabel37 As System.Windows.Forms.Label
    Friend WithEvents _clientAddress2Label As System.Windows.Forms.Label
    Friend WithEvents _clientAddress1Label As System.Windows.Forms.Label
End Class
End Namespace

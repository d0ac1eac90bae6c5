' Holds the control references for a multi-tab Windows CE form: tab pages, background panels,
' labels, text boxes, a combo box and a soft input panel. The fields are only declared here and
' nothing in this part creates them, so each one is Nothing until another part of the class
' assigns it.
Namespace EvraNo
Partial Class BatchPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly. WithEvents lets
    ''' methods in any part of this partial class handle the controls' events through Handles
    ''' clauses. Assigning a new control to a field moves those handlers to it, and assigning
    ''' Nothing detaches them.
    ''' </summary>
    Friend WithEvents _methodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _tab2BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents _label27 As System.Windows.Forms.Label
    Friend WithEvents _tabPageThree As System.Windows.Forms.TabPage
    Friend WithEvents _tabPageFour As System.Windows.Forms.TabPage
    Friend WithEvents _tabPageFive As System.Windows.Forms.TabPage
    ''' <summary>
    ''' InputPanel is the Windows CE software keyboard. Its Enabled property shows or hides it, and
    ''' because the field is WithEvents, the form can handle the keyboard's EnabledChanged event,
    ''' for example to resize or scroll controls that the keyboard would otherwise cover.
    ''' </summary>
    Friend WithEvents _inputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents _layingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _materialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _methodTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _protocolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _safetyLevelLabel As System.Windows.Forms.Label
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _fifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _depthFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depthFromDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label14 As System.Windows.Forms.Label
    Friend WithEvents _depthToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depthToDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _tabPageSix As System.Windows.Forms.TabPage
    Friend WithEvents _backgroundPanelTab6 As System.Windows.Forms.Panel
    Friend WithEvents _tab6NameLabel As System.Windows.Forms.Label
    Friend WithEvents _label81 As System.Windows.Forms.Label
    Friend WithEvents _projectLeaderRemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label43 As System.Windows.Forms.Label
    Friend WithEvents _tab6BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents _label79 As System.Windows.Forms.Label
    Friend WithEvents _label47 As System.Windows.Forms.Label
    Friend WithEvents _backgroundPanelTab3 As System.Windows.Forms.Panel
    Friend WithEvents _tab3NameLabel As System.Windows.Forms.Label
    Friend WithEvents _label20 As System.Windows.Forms.Label
    Friend WithEvents _tab3BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents _label42 As System.Windows.Forms.Label
    Friend WithEvents _label49 As System.Windows.Forms.Label
    Friend WithEvents _label54 As System.Windows.Forms.Label
End Class
End Namespace

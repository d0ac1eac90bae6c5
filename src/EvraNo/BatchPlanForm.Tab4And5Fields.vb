' Declares, for one part of a partial Windows Forms class, control fields for two groups of
' controls, each group having its own background panel: labels, text boxes, combo boxes, buttons
' and a list box. Each field is Friend and WithEvents. Other code in the assembly can reach the
' controls, and a method with a Handles clause naming a field is wired to whichever control that
' field currently holds.
Namespace EvraNo
Partial Class BatchPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every field here starts as Nothing, so reading a member such as Text before a control is
    ''' assigned throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents label54 As System.Windows.Forms.Label
    Friend WithEvents label55 As System.Windows.Forms.Label
    Friend WithEvents label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new Panel to a WithEvents field detaches Handles-based handlers from the old
    ''' instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents backgroundPanelTab4 As System.Windows.Forms.Panel
    Friend WithEvents machineTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A method declaring Handles countGripsButton.Click runs only for clicks on the button this
    ''' field holds at that moment.
    ''' </summary>
    Friend WithEvents countGripsButton As System.Windows.Forms.Button
    Friend WithEvents gripCountTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 while nothing is selected, so code reading its selection
    ''' must allow for that case.
    ''' </summary>
    Friend WithEvents machineComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents effectiveGripSizeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents tab4NameLabel As System.Windows.Forms.Label
    Friend WithEvents label62 As System.Windows.Forms.Label
    Friend WithEvents labTextBox As System.Windows.Forms.TextBox
    Friend WithEvents labComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents label46 As System.Windows.Forms.Label
    Friend WithEvents gripFrequencyUnitLabel As System.Windows.Forms.Label
    Friend WithEvents flowUnitLabel As System.Windows.Forms.Label
    Friend WithEvents flowTextBox As System.Windows.Forms.TextBox
    Friend WithEvents flowLabel As System.Windows.Forms.Label
    Friend WithEvents label53 As System.Windows.Forms.Label
    Friend WithEvents effectiveParticleSizeLabel As System.Windows.Forms.Label
    Friend WithEvents effectiveParticleSizeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents label51 As System.Windows.Forms.Label
    Friend WithEvents minSieveGripDiameterLabel As System.Windows.Forms.Label
    Friend WithEvents minSieveGripDiameterUnitLabel As System.Windows.Forms.Label
    Friend WithEvents label36 As System.Windows.Forms.Label
    Friend WithEvents minSieveMassLabel As System.Windows.Forms.Label
    Friend WithEvents minSieveMassUnitLabel As System.Windows.Forms.Label
    Friend WithEvents label32 As System.Windows.Forms.Label
    Friend WithEvents label25 As System.Windows.Forms.Label
    Friend WithEvents tab4BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents label44 As System.Windows.Forms.Label
    Friend WithEvents effectiveGripSizeLabel As System.Windows.Forms.Label
    Friend WithEvents gripFrequencyLabel As System.Windows.Forms.Label
    Friend WithEvents label19 As System.Windows.Forms.Label
    Friend WithEvents gripFrequencyTextLabel As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents backgroundPanelTab5 As System.Windows.Forms.Panel
    Friend WithEvents activityDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tab5NameLabel As System.Windows.Forms.Label
    Friend WithEvents label66 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Items collection of this ListBox starts empty, and SelectedIndex stays -1 until an entry
    ''' is selected.
    ''' </summary>
    Friend WithEvents additionalActivitiesListBox As System.Windows.Forms.ListBox
    Friend WithEvents addActivityButton As System.Windows.Forms.Button
    Friend WithEvents label48 As System.Windows.Forms.Label
    Friend WithEvents label39 As System.Windows.Forms.Label
    Friend WithEvents label50 As System.Windows.Forms.Label
End Class
End Namespace

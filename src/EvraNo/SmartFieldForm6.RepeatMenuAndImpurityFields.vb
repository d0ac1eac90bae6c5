' Declares, as Friend WithEvents fields, the controls of one partial part of a Windows Forms form:
' menu items, caption labels, impurity and batch-drilling inputs, navigation buttons, a background
' panel and a Windows CE soft input panel. WithEvents lets methods anywhere in the class handle
' these controls' events with Handles clauses. Each field stays Nothing until a control is
' assigned, so no handler fires before then.
Namespace EvraNo
Partial Class SmartFieldForm6
    Inherits System.Windows.Forms.Form

    Friend WithEvents _nextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _captionLabel143 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel152 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel145 As System.Windows.Forms.Label
    ''' <summary>
    ''' The impurity percentage boxes are numbered 1 to 4, so code that works on one impurity by
    ''' number must pick the box with the same number.
    ''' </summary>
    Friend WithEvents _impurityPercent1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel5 As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel4 As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _captionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _impurityPercent4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _asbestosSuspectFoundCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _captionLabel153 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel155 As System.Windows.Forms.Label
    Friend WithEvents _captionLabel154 As System.Windows.Forms.Label
    Friend WithEvents _largestAsbestosPieceDiameterTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Impurities 3 and 4 are declared here as combo boxes, while impurities 1 and 2 have only
    ''' labels.
    ''' </summary>
    Friend WithEvents _impurity3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _impurity4ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _captionLabel34 As System.Windows.Forms.Label
    Friend WithEvents _nameLabel As System.Windows.Forms.Label
    Friend WithEvents _captionLabel23 As System.Windows.Forms.Label
    Friend WithEvents _batchIdLabel As System.Windows.Forms.Label
    Friend WithEvents _batchDrillingNameTextLabel As System.Windows.Forms.Label
    Friend WithEvents _captionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _newBatchDrillingButton As System.Windows.Forms.Button
    Friend WithEvents _batchDrillingTextLabel As System.Windows.Forms.Label
    Friend WithEvents _batchDrillingIdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _goToBatchDrillingButton As System.Windows.Forms.Button
    Friend WithEvents _batchDrillingNameLabel As System.Windows.Forms.Label
    Friend WithEvents _intermediateWeighingTextLabel As System.Windows.Forms.Label
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents _goToIntermediateWeighingButton As System.Windows.Forms.Button
    Friend WithEvents _menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _impurity2Label As System.Windows.Forms.Label
    Friend WithEvents _impurity1Label As System.Windows.Forms.Label
    ''' <summary>
    ''' The InputPanel controls the Windows CE on-screen keyboard, and WithEvents lets its
    ''' EnabledChanged event be handled when the keyboard shows or hides.
    ''' </summary>
    Friend WithEvents _localInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    ''' <summary>
    ''' This text box shares the number 4 with the combo box declared above, so the two are separate
    ''' controls with separate events.
    ''' </summary>
    Friend WithEvents _impurity4TextBox As System.Windows.Forms.TextBox
End Class
End Namespace

' Declares controls of the form as Friend WithEvents fields, so handler methods of the partial
' class can attach to their events with Handles clauses. PopulateComboBoxes fills both combo boxes
' before DisplayProjectInfo sets their texts.
Namespace EvraNo
Partial Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the phase list; PopulateComboBoxes adds "Onderzoek" as its last entry, after any
    ''' project phase.
    ''' </summary>
    Friend WithEvents PrimaryComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Its TextChanged event runs OnResearchTypeChanged, which hides the info button when the text
    ''' is "---".
    ''' </summary>
    Friend WithEvents SecondaryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' DisplayProjectInfo enables or disables the input controls in this panel together with three
    ''' others, depending on HandheldEditLock.
    ''' </summary>
    Friend WithEvents LocationPanel As System.Windows.Forms.Panel
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents TotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents TaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BalanceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PaymentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PaymentLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReceiptComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
End Class
End Namespace

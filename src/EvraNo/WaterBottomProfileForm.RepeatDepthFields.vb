' Declares the child controls of a Windows Forms window as Friend WithEvents fields: one
' background panel, one combo box, and many labels and text boxes. The text box fields come in
' groups named by a depth tag. Each group pairs a DepthTextBox with a SolidBedTextBox, and each of
' those has a Decimal twin. The class is Partial, so any other part of WaterBottomProfileForm
' shares these same fields.
Namespace EvraNo
Partial Class WaterBottomProfileForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents turns each field into a property. Assigning a new control detaches Handles-clause
    ''' handlers from the old instance and attaches them to the new one. While a field is Nothing,
    ''' none of its handlers can fire.
    ''' </summary>
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents _nameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label14 As System.Windows.Forms.Label
    Friend WithEvents _waterwayWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label65 As System.Windows.Forms.Label
    ''' <summary>
    ''' These label names use 100, 50, 60, 25, 40 and 10, which do not match the tags on the text
    ''' box groups below, so a label cannot be paired with a group by its name.
    ''' </summary>
    Friend WithEvents _depth100Label As System.Windows.Forms.Label
    Friend WithEvents _depth50Label As System.Windows.Forms.Label
    Friend WithEvents _depth60Label As System.Windows.Forms.Label
    Friend WithEvents _depth25Label As System.Windows.Forms.Label
    Friend WithEvents _depth40Label As System.Windows.Forms.Label
    Friend WithEvents _depth10Label As System.Windows.Forms.Label
    ''' <summary>
    ''' The only ComboBox declared here. Friend access lets any code in the same assembly read or
    ''' replace it, not just this form.
    ''' </summary>
    Friend WithEvents _profileIdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' Groups follow in the order 100, 09, 075, 06, 050, each declaring its solid-bed pair before
    ''' its depth pair.
    ''' </summary>
    Friend WithEvents _depth100SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth100SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label55 As System.Windows.Forms.Label
    Friend WithEvents _depth100DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth100DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label56 As System.Windows.Forms.Label
    Friend WithEvents _label59 As System.Windows.Forms.Label
    Friend WithEvents _label66 As System.Windows.Forms.Label
    Friend WithEvents _depth09SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth09SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label36 As System.Windows.Forms.Label
    Friend WithEvents _depth09DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth09DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label37 As System.Windows.Forms.Label
    Friend WithEvents _label39 As System.Windows.Forms.Label
    Friend WithEvents _label40 As System.Windows.Forms.Label
    Friend WithEvents _depth075SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth075SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label41 As System.Windows.Forms.Label
    Friend WithEvents _depth075DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth075DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label42 As System.Windows.Forms.Label
    Friend WithEvents _label45 As System.Windows.Forms.Label
    Friend WithEvents _label46 As System.Windows.Forms.Label
    Friend WithEvents _label47 As System.Windows.Forms.Label
    Friend WithEvents _depth06SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth06SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _depth06DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth06DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _label26 As System.Windows.Forms.Label
    Friend WithEvents _label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the groups above, the 050 group declares no depth text boxes, only this solid-bed
    ''' pair and its labels.
    ''' </summary>
    Friend WithEvents _depth050SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth050SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label28 As System.Windows.Forms.Label
End Class
End Namespace

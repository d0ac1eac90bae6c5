' Exposes the form's designer controls and its input panel through Friend getter functions. The
' CalibrationForm partial files read and set fields through these getters: button captions, box
' texts, the point-id combo, the name box and the soft keyboard. Each getter returns the field
' itself, so changes made through it act on the live control.
Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The names under which the code reaches the controls InitializeComponent creates.
    ''' </summary>
    Friend Function GetAmountTextBox() As TextBox
        Return AmountTextBox
    End Function
    ''' <summary>
    ''' RefreshCoordinateText compares this button's caption with fixed values to choose the
    ''' longitude hemisphere prefix.
    ''' </summary>
    Friend Function GetLongitudeEwButton() As Button
        Return LongitudeEwButton
    End Function
    Friend Function GetCaptionLabel() As Label
        Return CaptionLabel
    End Function
    ''' <summary>
    ''' The combo's Text holds a point id as digits, which the event handlers convert back with
    ''' CInt.
    ''' </summary>
    Friend Function GetPointIdComboBox() As ComboBox
        Return PointIdComboBox
    End Function
    Friend Function GetCodeTextBox() As TextBox
        Return CodeTextBox
    End Function
    Friend Function GetConfirmButton() As Button
        Return ConfirmButton
    End Function
    Friend Function GetDateLabel() As Label
        Return DateLabel
    End Function
    Friend Function GetDiscountLabel() As Label
        Return DiscountLabel
    End Function
    ''' <summary>
    ''' ValidateCoordinateInput checks this box's name and, after a rejection, focuses it and
    ''' selects its text.
    ''' </summary>
    Friend Function GetPointNameTextBox() As TextBox
        Return PointNameTextBox
    End Function
    Friend Function GetDescriptionTextBox() As TextBox
        Return DescriptionTextBox
    End Function
    Friend Function GetNotesTextBox() As TextBox
        Return NotesTextBox
    End Function
    Friend Function GetOpenMenuItem() As MenuItem
        Return OpenMenuItem
    End Function
    Friend Function GetPriceLabel() As Label
        Return PriceLabel
    End Function
    Friend Function GetQuantityTextBox() As TextBox
        Return QuantityTextBox
    End Function
    Friend Function GetRateTextBox() As TextBox
        Return RateTextBox
    End Function
    Friend Function GetReferenceLabel() As Label
        Return ReferenceLabel
    End Function
    Friend Function GetSaveMenuItem() As MenuItem
        Return SaveMenuItem
    End Function
    Friend Function GetSearchTextBox() As TextBox
        Return SearchTextBox
    End Function
    ''' <summary>
    ''' OnFormClosing disables this input panel whether or not the close is cancelled.
    ''' </summary>
    Friend Function GetSoftKeyboard() As Microsoft.WindowsCE.Forms.InputPanel
        Return LocalSip
    End Function
    ''' <summary>
    ''' Its caption picks the latitude hemisphere prefix in RefreshCoordinateText.
    ''' </summary>
    Friend Function GetLatitudeNsButton() As Button
        Return LatitudeNsButton
    End Function
    Friend Function GetTaxLabel() As Label
        Return TaxLabel
    End Function
    Friend Function GetTotalLabel() As Label
        Return TotalLabel
    End Function
    Friend Function GetUnitLabel() As Label
        Return UnitLabel
    End Function
    ''' <summary>
    ''' LatitudeBox and LongitudeBox are Friend fields declared in CalibrationForm.FormEvents.vb,
    ''' and RefreshCoordinateText also reads them directly.
    ''' </summary>
    Friend Function get_LatitudeBox() As TextBox
        Return LatitudeBox
    End Function
    Friend Function get_LongitudeBox() As TextBox
        Return LongitudeBox
    End Function
    Friend Function get_LatitudeLabel() As Label
        Return LatitudeLabel
    End Function
    Friend Function get_LongitudeLabel() As Label
        Return LongitudeLabel
    End Function

End Class
End Namespace

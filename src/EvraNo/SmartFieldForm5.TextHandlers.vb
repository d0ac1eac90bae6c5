Namespace EvraNo
Partial Class SmartFieldForm5
    Inherits Form

    ''' <summary>
    ''' Wires TextChanged handlers to the form's entry boxes so that each edit runs a chain of
    ''' handlers. Every box first runs OnFieldTextChanged, which hands the box to a shared text
    ''' normalizer. Depending on the box, OnMenuItemClick, font shrinking, OnTextBoxChanged and
    ''' validation follow, and the count box runs OnCountTextChanged and then ResetCheckBoxes. Handlers
    ''' on one event fire in the order they were added, so normalization always runs before any
    ''' other handler reads the text. Each AddHandler call adds a new subscription, so calling this
    ''' method a second time would make every handler fire twice per edit.
    ''' </summary>
    Private Sub WireTextChangedHandlers()
        ' The normalizer goes on all eighteen field boxes and all twelve ordinal boxes. It is
        ' registered before anything else so that later handlers on the same box see the
        ' normalized text.
        AddHandler FieldTextBox18.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox17.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox16.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox15.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox14.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox13.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox12.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox11.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox10.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox9.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox8.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox7.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox6.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox5.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox4.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox3.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox2.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FieldTextBox1.TextChanged, AddressOf OnFieldTextChanged
        AddHandler TwelfthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler EleventhTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler TenthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler NinthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler EighthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SeventhTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SixthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FifthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FourthTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler ThirdTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler SecondTextBox.TextChanged, AddressOf OnFieldTextChanged
        AddHandler FirstTextBox.TextChanged, AddressOf OnFieldTextChanged


        ' All eighteen field boxes run OnMenuItemClick on every edit, after normalization. The
        ' ordinal boxes do not get this handler.
        AddHandler FieldTextBox18.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox17.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox16.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox15.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox14.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox13.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox12.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox11.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox10.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox9.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox8.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox7.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox6.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox5.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox4.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox3.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox2.TextChanged, AddressOf OnMenuItemClick
        AddHandler FieldTextBox1.TextChanged, AddressOf OnMenuItemClick


        ' Only every third field box (1, 4, 7, 10, 13 and 16) shrinks its font. These same six
        ' boxes are the only field boxes validated further down.
        AddHandler FieldTextBox16.TextChanged, AddressOf ShrinkFontsForLongText
        AddHandler FieldTextBox13.TextChanged, AddressOf ShrinkFontsForLongText
        AddHandler FieldTextBox10.TextChanged, AddressOf ShrinkFontsForLongText
        AddHandler FieldTextBox7.TextChanged, AddressOf ShrinkFontsForLongText
        AddHandler FieldTextBox4.TextChanged, AddressOf ShrinkFontsForLongText
        AddHandler FieldTextBox1.TextChanged, AddressOf ShrinkFontsForLongText

        ' The count box gets none of the handlers above, so its text is not normalized. Its two
        ' handlers run in the order shown: OnCountTextChanged first, then ResetCheckBoxes. Swapping
        ' these lines changes which handler sees the checkbox state first.
        AddHandler CountTextBox.TextChanged, AddressOf OnCountTextChanged
        AddHandler CountTextBox.TextChanged, AddressOf ResetCheckBoxes

        ' All twelve ordinal boxes run OnTextBoxChanged after normalization. The listing order
        ' across different boxes has no effect, because only the order of handlers on each single
        ' box matters.
        AddHandler SixthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler FifthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler FourthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler ThirdTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler SecondTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler FirstTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler TwelfthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler EleventhTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler TenthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler NinthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler EighthTextBox.TextChanged, AddressOf OnTextBoxChanged
        AddHandler SeventhTextBox.TextChanged, AddressOf OnTextBoxChanged

        ' Validation is registered last, so on boxes 1, 4, 7, 10, 13 and 16 it runs after
        ' normalization, OnMenuItemClick and font shrinking. Of the ordinal boxes, only First
        ' through Sixth are validated; Seventh through Twelfth are not.
        AddHandler FieldTextBox16.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FieldTextBox13.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FieldTextBox10.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FieldTextBox7.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FieldTextBox4.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FieldTextBox1.TextChanged, AddressOf OnTextBoxValidated
        AddHandler SixthTextBox.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FifthTextBox.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FourthTextBox.TextChanged, AddressOf OnTextBoxValidated
        AddHandler ThirdTextBox.TextChanged, AddressOf OnTextBoxValidated
        AddHandler SecondTextBox.TextChanged, AddressOf OnTextBoxValidated
        AddHandler FirstTextBox.TextChanged, AddressOf OnTextBoxValidated
    End Sub

    ''' <summary>
    ''' Shared handler for thirty boxes; it works out which box changed from the sender and passes
    ''' that box on. CType throws InvalidCastException if this handler is ever wired to an event
    ''' whose sender is not a TextBox.
    ''' </summary>
    Private Sub OnFieldTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Global.[Shared].DrillingHelpers.NormalizeTextInput(CType(sender, TextBox))
    End Sub

End Class
End Namespace

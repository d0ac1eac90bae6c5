Namespace EvraNo
Public Class frm0Info

    ''' <summary>
    ''' Must be set before the form loads, because Fontsize_Bepalen reads its Length during Load.
    ''' </summary>
    Public strInfoText As String
    ''' <summary>
    ''' Achtergrond_Bepalen turns this flag into the scroll bar setting, replacing the designer's
    ''' vertical default.
    ''' </summary>
    Public blnAutoscroll As Boolean = False
    Public intFontsize As Integer = 8

    Private Sub frm0Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.Default

        ' Fontsize_Bepalen must run before Achtergrond_Bepalen, which reads the blnAutoscroll
        ' value it may set.
        Fontsize_Bepalen()
        Position_Bepalen()
        Eigenschappen_Bepalen()
        Achtergrond_Bepalen()

        txtInfoText.Text = strInfoText

    End Sub

    Private Sub frm0Info_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Set on every close, so the calling form knows to close too.
        [Shared].SharedState.blnCloseCallingForm = True

    End Sub

    Private Sub Position_Bepalen()

        ' Position van de controls op de form, indien nodig

    End Sub

    Private Sub Eigenschappen_Bepalen()

        ' Diverse eigenschappen van de form, indien nodig

    End Sub

    Private Sub Fontsize_Bepalen()

        ' Counts lines as one plus the number of carriage returns, so "a" CR LF "b" CR LF "c"
        ' gives 3.
        Dim i As Integer = 1

        Dim j As Integer = 0
        Dim l As Integer = strInfoText.Length
        Dim vk As Char

        While j < l

            vk = strInfoText.Chars(j)
            If Asc(vk) = 13 Then i = i + 1
            j = j + 1

        End While

        ' Scrolling is switched on here only at size 9 with more than 20 lines.
        If intFontsize = 9 Then
            If i > 20 Then blnAutoscroll = True
        End If

    End Sub

    Private Sub Achtergrond_Bepalen()

        txtInfoText.Font = New Font(txtInfoText.Font.Name, intFontsize, FontStyle.Regular)
        txtInfoText.BackColor = Color.White

        Select Case blnAutoscroll
            Case True
                txtInfoText.ScrollBars = ScrollBars.Vertical
            Case False
                txtInfoText.ScrollBars = ScrollBars.None
        End Select

    End Sub

End Class
End Namespace

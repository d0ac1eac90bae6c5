Namespace EvraNo
Partial Public Class SampleEntryForm2

    Inherits System.Windows.Forms.Form
    Private Sub OnTextBoxChangedTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLongitude.TextChanged
        ' When the flag is clear, nothing happens and any earlier pending state stays as it was.
        If [Shared].SharedState.blnTextBoxChanged Then
            _hasPendingChange = True
            _lastChangeTime = Date.Now
            SetEmphasis(False)
        End If
    End Sub
    Private Sub OnTextBoxChangedCheck(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLongitudeDec.TextChanged
        If [Shared].SharedState.blnTextBoxChanged Then
            _hasPendingChange = True
            _lastChangeTime = Date.Now
            SetEmphasis(False)
        End If
    End Sub
    Private Sub SetEmphasis(ByVal emphasize As Boolean)
        If emphasize = False Then
            ' Each box gets a new 8-point font that keeps only its current face name, so any other
            ' size or style is replaced.
            TxtLattitude.Font = New System.Drawing.Font(TxtLattitude.Font.Name, 8, FontStyle.Regular)
            TxtLattitudeDec.Font = New System.Drawing.Font(TxtLattitudeDec.Font.Name, 8, FontStyle.Regular)
            TxtLongitude.Font = New System.Drawing.Font(TxtLongitude.Font.Name, 8, FontStyle.Regular)
            TxtLongitudeDec.Font = New System.Drawing.Font(TxtLongitudeDec.Font.Name, 8, FontStyle.Regular)
        Else
            ' True gives the same four boxes italic type.
            TxtLattitude.Font = New System.Drawing.Font(TxtLattitude.Font.Name, 8, FontStyle.Italic)
            TxtLattitudeDec.Font = New System.Drawing.Font(TxtLattitudeDec.Font.Name, 8, FontStyle.Italic)
            TxtLongitude.Font = New System.Drawing.Font(TxtLongitude.Font.Name, 8, FontStyle.Italic)
            TxtLongitudeDec.Font = New System.Drawing.Font(TxtLongitudeDec.Font.Name, 8, FontStyle.Italic)
        End If
    End Sub
End Class
End Namespace

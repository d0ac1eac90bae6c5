Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports [Shared]


Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The texts of the layer-check messages below, in their plainest form: each holds its own
    ''' name; lb breaks a message into lines.
    ''' </summary>
    Private Const lb As String = vbCrLf
    Private Const cDay As String = "cDay"
    Private Const Str3 As String = "Str3"
    Private Const Str7 As String = "Str7"
    Private Const Str53 As String = "Str53"
    Private Const Str54 As String = "Str54"
    Private Const Str65 As String = "Str65"
    Private Const Str66 As String = "Str66"
    Private Const Str67 As String = "Str67"
    Private Const Str68 As String = "Str68"
    Private Const Str69 As String = "Str69"
    Private Const Str70 As String = "Str70"
    Private Const Str71 As String = "Str71"
    Private Const Str72 As String = "Str72"
    Private Const Str73 As String = "Str73"
    Private Const Str74 As String = "Str74"
    Private Const Str75 As String = "Str75"

    ''' <summary>
    ''' Returns True only when every check passes; once GoOn is False the later checks are skipped,
    ''' so one message is shown and focus lands on the first failing field.
    ''' </summary>
    Private Function ValidateDrillingInputs() As Boolean

        Dim GoOn As Boolean = True
        Dim newBottom As Integer

        ' An empty DepthFromTextBox fails at once and also skips the neighbour-level check below.
        If DepthFromTextBox.Text = "" Then

            MsgBox(Str7 & cDay, MsgBoxStyle.Exclamation, strDialogTitle)
            DepthFromTextBox.Focus()
            GoOn = False

        End If

        If GoOn = True Then

            ' The neighbour check runs only when the bottom depth entered is a whole number that
            ' differs from the stored DepthBottom.
            If DepthToTextBox.Text <> _drillingLevel.DepthBottom AndAlso ReadIntegerBox(DepthToTextBox, newBottom, False) Then

                ' Looks up the next level by ID + 1; for example, editing level 3 fetches level 4.
                _currentDrillingLevel = DrillingHelpers.FindDrillingLevel(_drillingLevel.ID + 1, _drilling)

                ' Only a positive ID lets the comparison go ahead; otherwise the changed bottom is
                ' accepted here and no other level is touched.
                If _currentDrillingLevel.ID > 0 Then

                    ' Example: the next level's bottom is 150 and the new bottom is 120, so 120 <=
                    ' 150 and the user is offered to move the next top to 120. A new bottom of 160
                    ' goes to the Else branch and is rejected.
                    If newBottom <= DrillingHelpers.ParseIntegerSafe(_currentDrillingLevel.DepthBottom) Then

                        ' The next level is changed only when the prompt returns 6; any other
                        ' result fails validation.
                        If DrillingHelpers.CloseMessagePanel(Me, "Depth bottom " & Str53 & _drillingLevel.ID & Str54 & _drillingLevel.DepthBottom & lb & "Depth bottom " & Str68 & DepthToTextBox.Text & lb & lb & Str69 & _currentDrillingLevel.DepthTop & lb & Str72 & Str53 & _currentDrillingLevel.ID & Str54 & _currentDrillingLevel.DepthTop & Str71 & _currentDrillingLevel.ID & Str68 & DepthToTextBox.Text & ".", [Shared].StringDecoder.Decode(490695156), strDialogTitle) = MsgBoxResult.Yes Then

                            ' Writes the text into the level object returned by the lookup before
                            ' the remaining checks run, and nothing below reverts it if a later
                            ' check fails.
                            _currentDrillingLevel.DepthTop = DepthToTextBox.Text

                            MsgBox(Str66 & _currentDrillingLevel.ID & Str74 & DepthToTextBox.Text & Str73 & _drillingLevel.ID & Str65, MsgBoxStyle.Information, strDialogTitle)
                        Else
                            DepthFromTextBox.Focus()
                            DepthToTextBox.Focus()
                            GoOn = False
                        End If
                    Else
                        ' The new bottom lies past the next level's bottom, so the bottom field is
                        ' reselected for re-entry.
                        MsgBox([Shared].StringDecoder.Decode(490695006) & DepthToTextBox.Text & [Shared].StringDecryptor.DecodeString(1261223362) & _drillingLevel.ID & [Shared].StringDecoder2.DecodeString(490694906) & _currentDrillingLevel.DepthBottom & Resources.StringDecoder3.GetString(1261223399) & _currentDrillingLevel.ID & [Shared].StringDecryptor.DecodeString(1261223373) & _currentDrillingLevel.DepthBottom & Resources.StringDecoder2.Decode(1261223376) & _currentDrillingLevel.ID & [Shared].StringDecoder3.DecodeString(490694686), MsgBoxStyle.Exclamation, strDialogTitle)
                        DepthToTextBox.Focus()
                        DepthToTextBox.SelectAll()
                        GoOn = False
                    End If
                End If
            End If
        End If

        ' Empty boxes leave their variable at 0, while non-numeric text fails validation. This
        ' parsing runs even when an earlier check has already failed.
        Dim T1, T2, G, S, L, W As Integer

        If DepthFromTextBox.Text = "" Then

        Else
            If Not ReadIntegerBox(DepthFromTextBox, T1, GoOn) Then GoOn = False
        End If

        If DepthToTextBox.Text = "" Then

        Else
            If Not ReadIntegerBox(DepthToTextBox, T2, GoOn) Then GoOn = False
        End If

        If GravelTextBox.Text = "" Then

        Else
            If Not ReadIntegerBox(GravelTextBox, G, GoOn) Then GoOn = False
        End If

        If PeatTextBox.Text = "" Then

        Else
            If Not ReadIntegerBox(PeatTextBox, S, GoOn) Then GoOn = False
        End If

        If ClayTextBox.Text = "" Then

        Else
            If Not ReadIntegerBox(ClayTextBox, L, GoOn) Then GoOn = False
        End If

        If LoamTextBox.Text = "" Then

        Else
            If Not ReadIntegerBox(LoamTextBox, W, GoOn) Then GoOn = False
        End If

        If GoOn = True Then

            ' An empty bottom was read as 0 above, so it is reported here before the
            ' top-versus-bottom comparison.
            If DepthToTextBox.Text = "" Then

                MsgBox(Resources.StringDecoder2.Decode(1261223162), MsgBoxStyle.Exclamation, strDialogTitle)
                DepthToTextBox.Focus()
                GoOn = False

            End If

        End If

        If GoOn = True Then

            ' The bottom (T2) may equal the top (T1) but may not be smaller; a top of 50 with a
            ' bottom of 40 is rejected.
            If T2 < T1 Then

                MsgBox(Str67 & LevelIdLabel.Text & lb & Str69 & T2 & Str3 & T1 & ".", MsgBoxStyle.Exclamation, strDialogTitle)
                DepthToTextBox.Focus()
                DepthToTextBox.SelectAll()
                GoOn = False

            End If

        End If

        If GoOn = True Then

            ' The four percentages may total exactly 100; 40 + 30 + 20 + 15 = 105 is rejected.
            If G + S + L + W > 100 Then

                MsgBox(Str67 & LevelIdLabel.Text & lb & Str70 & G + S + L + W & Str75, MsgBoxStyle.Exclamation, strDialogTitle)

                ' Each box that passes its test takes focus in turn, so the last qualifying box
                ' keeps the focus and selection; a filled GravelTextBox always ends up focused.
                If LoamTextBox.Text <> Resources.CharTable.Decrypt(1261222980) Then
                    LoamTextBox.Focus()
                    LoamTextBox.SelectAll()
                End If

                If ClayTextBox.Text <> "" Then
                    ClayTextBox.Focus()
                    ClayTextBox.SelectAll()
                End If

                If PeatTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then
                    PeatTextBox.Focus()
                    PeatTextBox.SelectAll()
                End If

                If GravelTextBox.Text <> "" Then
                    GravelTextBox.Focus()
                    GravelTextBox.SelectAll()
                End If

                GoOn = False

            End If

        End If

        If GoOn = True Then

            ' LevelBox must be filled whenever TypeBox holds anything other than the one compared
            ' value.
            If TypeBox.Text <> [Shared].StringDecryptor.DecodeString(1261222979) And LevelBox.Text = "" Then

                MsgBox([Shared].StringDecoder3.DecodeString(490694681), MsgBoxStyle.Exclamation, strDialogTitle)
                LevelBox.Focus()
                GoOn = False

            End If

        End If

        If GoOn = True Then

            If RegionBox.Text <> "" And YearBox.Text = Resources.CharTable.Decrypt(1261222980) Then

                MsgBox(Resources.StringDecoder2.Decode(1261223378), MsgBoxStyle.Exclamation, strDialogTitle)
                YearBox.Focus()
                GoOn = False

            End If

        End If

        If GoOn = True Then

            ' Any YearBox entry also requires a LevelBox entry.
            If YearBox.Text <> "" And LevelBox.Text = "" Then

                MsgBox(Resources.CharTable.Decrypt(1261223381), MsgBoxStyle.Exclamation, strDialogTitle)
                LevelBox.Focus()
                GoOn = False

            End If

        End If

        If GoOn = True Then

            ' Rejects LevelBox and YearBox holding the same non-empty text; two empty boxes pass.
            If LevelBox.Text = YearBox.Text And LevelBox.Text <> "" And YearBox.Text <> "" Then

                MsgBox([Shared].StringDecoder3.DecodeString(490694680), MsgBoxStyle.Exclamation, strDialogTitle)
                YearBox.Focus()
                GoOn = False

            End If

        End If

        Return GoOn

    End Function

    Private Function ReadIntegerBox(ByVal box As TextBox, ByRef value As Integer, ByVal showMessage As Boolean) As Boolean
        Try
            value = CInt(box.Text)
            Return True
        Catch ex As InvalidCastException
        Catch ex As OverflowException
        End Try
        If showMessage Then
            MsgBox("Please enter a whole number.", MsgBoxStyle.Exclamation, strDialogTitle)
            box.Focus()
            box.SelectAll()
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns False and focuses SearchTextBox whenever its text differs from the single accepted
    ''' value.
    ''' </summary>
    Private Function ValidateTextEntry() As Boolean

        Dim isValid As Boolean = True

        If SearchTextBox.Text <> [Shared].StringDecoder3.DecodeString(490695052) Then

            MsgBox(Resources.CharTable.Decrypt(1261223098), MsgBoxStyle.Exclamation, strDialogTitle)
            isValid = False
            SearchTextBox.Focus()

        End If

        Return isValid
    End Function

    ''' <summary>
    ''' Only hands the form and FirstPanel to the collapse helper; nothing is saved or validated
    ''' here.
    ''' </summary>
    Private Sub OnDrillingPanelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, FirstPanel)
    End Sub

    ''' <summary>
    ''' The layout helper runs first, and then the scroll check runs for this tab's controls.
    ''' </summary>
    Private Sub Tab1Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrillingNameTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, FirstPanel)
        PanelTab1PositionManagement()
    End Sub

    Private Sub Tab2Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.GotFocus, NotesTextBox.GotFocus, CommentTextBox.GotFocus
        DrillingHelpers.EnableSipLayout(Me, FirstPanel)
        PanelTab2PositionManagement()
    End Sub

    Private Sub Tab3Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchTextBox.GotFocus, CodeTextBox.GotFocus

        DrillingHelpers.EnableSipLayout(Me, FirstPanel)
        PanelTab3PositionManagement()
    End Sub

    ''' <summary>
    ''' Scrolls FirstPanel to a focused text box on SecondPanel that lies below 110 *
    ''' intPixelFactor. With a factor of 2 the threshold is 220, so a focused box at Y 300 sets the
    ''' scroll to (0, 300); boxes above the threshold leave the scroll unchanged.
    ''' </summary>
    Public Sub PanelTab1PositionManagement()

        Dim ctrs As Control

        For Each ctrs In SecondPanel.Controls

            If TypeOf ctrs Is TextBox Then

                If ctrs.Focused = True And ctrs.Location.Y > (110 * intPixelFactor) Then
                    FirstPanel.AutoScrollPosition = New System.Drawing.Point(0, ctrs.Location.Y)

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the same focused-box scroll check over ThirdPanel's controls.
    ''' </summary>
    Public Sub PanelTab2PositionManagement()

        Dim ctrs As Control

        For Each ctrs In ThirdPanel.Controls

            If TypeOf ctrs Is TextBox Then

                If ctrs.Focused = True And ctrs.Location.Y > (110 * intPixelFactor) Then
                    FirstPanel.AutoScrollPosition = New System.Drawing.Point(0, ctrs.Location.Y)

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the same focused-box scroll check over FourthPanel's controls.
    ''' </summary>
    Public Sub PanelTab3PositionManagement()

        Dim ctrs As Control

        For Each ctrs In FourthPanel.Controls

            If TypeOf ctrs Is TextBox Then

                If ctrs.Focused = True And ctrs.Location.Y > (110 * intPixelFactor) Then
                    FirstPanel.AutoScrollPosition = New System.Drawing.Point(0, ctrs.Location.Y)

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only collapses the input panel; ValidateDrillingInputs is not called from this handler.
    ''' </summary>
    Private Sub OnDrillingNameLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrillingNameTextBox.LostFocus
        DrillingHelpers.CollapseSipPanel(Me, FirstPanel)

    End Sub

    ''' <summary>
    ''' Only collapses the input panel; no entered values are reset here.
    ''' </summary>
    Private Sub OnLayerPanelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, FirstPanel)

    End Sub

    ''' <summary>
    ''' Only collapses the input panel; no level lookup or validation happens here.
    ''' </summary>
    Private Sub OnSamplePanelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, FirstPanel)

    End Sub
End Class
End Namespace

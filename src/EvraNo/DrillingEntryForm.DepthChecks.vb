Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the bentonite layer being entered, with AddressTextBox2 as its top depth and
    ''' NameTextBox2 as its bottom depth. Each stage runs only while Successful is still True, so
    ''' the first failing stage shows its message, the later stages are skipped, and the caller gets
    ''' False.
    ''' </summary>
    Private Function ValidateBentoniteLayers() As Boolean
        Dim Successful As Boolean
        Dim strError As String
        Successful = True

        ' The entry is rejected when either box matches its resource value. If both match, both
        ' Focus calls run, and AddressTextBox2 keeps the focus because it is called last.
        If Successful Then
            If (Me.NameTextBox2.Text = Global.Resources.StringDecoder3.GetString(1261222982)) Or (Me.AddressTextBox2.Text = Global.Resources.StringDecoder.GetString(1261222976)) Then
                MsgBox(Global.Resources.CharTable.Decrypt(1261223271), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If Me.NameTextBox2.Text = StringDecryptor.DecodeString(1261222979) Then
                    Me.NameTextBox2.Focus()
                End If
                If Me.AddressTextBox2.Text = StringDecoder3.DecodeString(490695052) Then
                    Me.AddressTextBox2.Focus()
                End If
                Successful = False
            End If
        End If

        If Successful Then
            If (Me.NameTextBox2.Text <> Global.Resources.StringDecoder2.Decode(1261222983)) And (Me.AddressTextBox2.Text <> StringDecryptor.DecodeString(1261222979)) Then
                ' The bottom must not be smaller than the top. Equal values pass this stage and
                ' are caught by the distance check below. The text is selected so the user can
                ' retype the bottom depth directly.
                If CInt(Me.NameTextBox2.Text) < CInt(Me.AddressTextBox2.Text) Then
                    strError = Global.Resources.StringDecoder2.Decode(1261223275) & Me.NameTextBox2.Text & StringDecoder.Decode(490694860) & Me.AddressTextBox2.Text & StringDecryptor.DecodeString(1261223282)
                    MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.NameTextBox2.Focus()
                    Me.NameTextBox2.SelectAll()
                    Successful = False
                End If
            End If
        End If

        If Successful Then
            If (Me.NameTextBox2.Text <> Global.Resources.StringDecoder3.GetString(1261222982)) And (Me.AddressTextBox2.Text <> StringDecoder3.DecodeString(490695052)) Then
                ' Worked example: top 120 and bottom 125 give 5 and are rejected, while top 120
                ' and bottom 130 give exactly 10 and pass. Both texts go through CInt first, so
                ' the difference is taken between whole numbers.
                Dim MinDistance As Integer = CInt(Me.NameTextBox2.Text) - CInt(Me.AddressTextBox2.Text)
                If MinDistance < 10 Then
                    strError = StringDecryptor.DecodeString(1261223293) & CStr(MinDistance) & Global.Resources.CharTable.Decrypt(1261223270)
                    MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Successful = False
                End If
            End If
        End If

        ' The new range is compared against every stored bentonite layer. Exit For stops at the
        ' first overlap, so at most one message appears from this loop.
        If Successful Then
            If curDrilling.BentonietLayers IsNot Nothing Then
                For Each layer As B2B6DataProjectSIKB2000DrillingBentonietLayer In curDrilling.BentonietLayers
                    ' Top2 and Bottom2 come from the text boxes and do not change between items.
                    ' They are recomputed on each pass with the same -1 argument that the stored
                    ' depths use.
                    Dim Top1 As Double = DrillingHelpers.ParseNumber(layer.DepthTop, -1)
                    Dim Bottom1 As Double = DrillingHelpers.ParseNumber(layer.DepthBottom, -1)
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.AddressTextBox2.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.NameTextBox2.Text, -1)
                    If DrillingHelpers.RangesOverlap(Top1, Bottom1, Top2, Bottom2) Then
                        strError = Global.Resources.StringDecoder2.Decode(1261223274)
                        MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Successful = False
                        Exit For
                    End If
                Next
            End If
        End If

        ' A gauge-tube filter blocks the entry only when RangesOverlap is True and RangeContains
        ' is False. RangeContains is called with the new layer's range first and the filter's
        ' range second. VB's And evaluates both calls. There is no Exit For, so each failing tube
        ' shows its own message.
        If Successful Then
            If curDrilling.GaugeTubes IsNot Nothing Then
                For Each GaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube In curDrilling.GaugeTubes
                    Dim Top1 As Double = DrillingHelpers.ParseNumber(GaugeTube.DepthFilterTop, -1)
                    Dim Bottom1 As Double = DrillingHelpers.ParseNumber(GaugeTube.DepthFilterBottom, -1)
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.AddressTextBox2.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.NameTextBox2.Text, -1)
                    If DrillingHelpers.RangesOverlap(Top1, Bottom1, Top2, Bottom2) And Not DrillingHelpers.RangeContains(Top2, Bottom2, Top1, Bottom1) Then
                        strError = Global.Resources.CharTable.Decrypt(1261223265)
                        MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Successful = False
                    End If
                Next
            End If
        End If

        Return Successful
    End Function

    ''' <summary>
    ''' Runs the same staged checks for a filter shingle layer, with LastNameTextBox as the top
    ''' depth and FirstNameTextBox as the bottom depth. The result feeds the same True/False
    ''' contract as the bentonite validator.
    ''' </summary>
    Private Function ValidateFilterShingleLayers() As Boolean
        Dim Successful As Boolean
        Dim strError As String
        Successful = True

        If Successful Then
            If (Me.FirstNameTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)) Or (Me.LastNameTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)) Then
                MsgBox(Global.Resources.StringDecoder2.Decode(1261223285), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If Me.FirstNameTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                    Me.FirstNameTextBox.Focus()
                End If
                If Me.LastNameTextBox.Text = StringDecoder.Decode(490695054) Then
                    Me.LastNameTextBox.Focus()
                End If
                Successful = False
            End If
        End If

        ' This stage is reached only after the resource-value check above has passed. It then
        ' converts both boxes with CInt and rejects a bottom depth smaller than the top, selecting
        ' FirstNameTextBox for correction.
        If Successful Then
            If (Me.FirstNameTextBox.Text <> StringDecoder3.DecodeString(490695052)) And (Me.LastNameTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982)) Then
                If CInt(Me.FirstNameTextBox.Text) < CInt(Me.LastNameTextBox.Text) Then
                    strError = StringDecoder3.DecodeString(490694800) & Me.FirstNameTextBox.Text & StringDecoder2.DecodeString(490694810) & Me.LastNameTextBox.Text & Global.Resources.StringDecoder3.GetString(1261223280)
                    MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.FirstNameTextBox.Focus()
                    Me.FirstNameTextBox.SelectAll()
                    Successful = False
                End If
            End If
        End If

        ' The same 10-unit minimum gap applies here. For example, top 40 and bottom 45 are
        ' rejected, and the message shows 5.
        If Successful Then
            If (Me.FirstNameTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976)) And (Me.LastNameTextBox.Text <> StringDecoder.Decode(490695054)) Then
                Dim MinDistance As Integer = CInt(Me.FirstNameTextBox.Text) - CInt(Me.LastNameTextBox.Text)
                If MinDistance < 10 Then
                    strError = Global.Resources.StringDecoder3.GetString(1261223283) & CStr(MinDistance) & Global.Resources.StringDecoder2.Decode(1261223284)
                    MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Successful = False
                End If
            End If
        End If

        ' Unlike the bentonite loop, this loop keeps going after a hit. Several overlapping
        ' shingle layers each produce a message, and Successful stays False once it has been set.
        If Successful Then
            If curDrilling.FilterShingleLayers IsNot Nothing Then
                For Each layer As B2B6DataProjectSIKB2000DrillingFilterShingleLayer In curDrilling.FilterShingleLayers
                    Dim Top1 As Double = DrillingHelpers.ParseNumber(layer.DepthTop, -1)
                    Dim Bottom1 As Double = DrillingHelpers.ParseNumber(layer.DepthBottom, -1)
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.LastNameTextBox.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.FirstNameTextBox.Text, -1)
                    If DrillingHelpers.RangesOverlap(Top1, Bottom1, Top2, Bottom2) Then
                        strError = StringDecoder.Decode(490694863)
                        MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Successful = False
                    End If
                Next
            End If
        End If

        ' Only RangesOverlap decides here, without the RangeContains test that the bentonite check
        ' applies to gauge-tube filters. Every overlapping tube shows its own message.
        If Successful Then
            If curDrilling.GaugeTubes IsNot Nothing Then
                For Each GaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube In curDrilling.GaugeTubes
                    Dim Top1 As Double = DrillingHelpers.ParseNumber(GaugeTube.DepthFilterTop, -1)
                    Dim Bottom1 As Double = DrillingHelpers.ParseNumber(GaugeTube.DepthFilterBottom, -1)
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.LastNameTextBox.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.FirstNameTextBox.Text, -1)
                    If DrillingHelpers.RangesOverlap(Top1, Bottom1, Top2, Bottom2) Then
                        strError = StringDecoder.Decode(490694862)
                        MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                        Successful = False
                    End If
                Next
            End If
        End If

        Return Successful
    End Function

    ''' <summary>
    ''' Fails only when NotesTextBox and DiscountTextBox both match their resource values, because
    ''' the test uses And rather than Or. The focus then moves to NotesTextBox so the user can start
    ''' there.
    ''' </summary>
    Private Function ValidateDepthEntries() As Boolean
        Dim Successful As Boolean
        Successful = True

        If Successful Then
            If (Me.NotesTextBox.Text = StringDecryptor.DecodeString(1261222979)) And (Me.DiscountTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)) Then
                MsgBox(Global.Resources.StringDecoder.GetString(1261223291), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.NotesTextBox.Focus()
                Successful = False
            End If
        End If

        Return Successful
    End Function

End Class
End Namespace

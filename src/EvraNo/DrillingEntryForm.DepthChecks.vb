Imports [Shared]

Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the filter gravel layer being entered, with FilterGravelTopTextBox as its top depth and
    ''' FilterGravelBottomTextBox as its bottom depth. Each stage runs only while Successful is still True, so
    ''' the first failing stage shows its message, the later stages are skipped, and the caller gets
    ''' False.
    ''' </summary>
    Private Function ValidateBentoniteLayers() As Boolean
        Dim Successful As Boolean
        Dim strError As String
        Successful = True

        ' The entry is rejected when either box matches its resource value. If both match, both
        ' Focus calls run, and FilterGravelTopTextBox keeps the focus because it is called last.
        If Successful Then
            If (Me.FilterGravelBottomTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)) Or (Me.FilterGravelTopTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)) Then
                MsgBox(Global.Resources.CharTable.Decrypt(1261223271), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If Me.FilterGravelBottomTextBox.Text = StringDecryptor.DecodeString(1261222979) Then
                    Me.FilterGravelBottomTextBox.Focus()
                End If
                If Me.FilterGravelTopTextBox.Text = StringDecoder3.DecodeString(490695052) Then
                    Me.FilterGravelTopTextBox.Focus()
                End If
                Successful = False
            End If
        End If

        If Successful Then
            If (Me.FilterGravelBottomTextBox.Text <> Global.Resources.StringDecoder2.Decode(1261222983)) And (Me.FilterGravelTopTextBox.Text <> StringDecryptor.DecodeString(1261222979)) Then
                ' The bottom must not be smaller than the top. Equal values pass this stage and
                ' are caught by the distance check below. The text is selected so the user can
                ' retype the bottom depth directly.
                If CInt(Me.FilterGravelBottomTextBox.Text) < CInt(Me.FilterGravelTopTextBox.Text) Then
                    strError = Global.Resources.StringDecoder2.Decode(1261223275) & Me.FilterGravelBottomTextBox.Text & StringDecoder.Decode(490694860) & Me.FilterGravelTopTextBox.Text & StringDecryptor.DecodeString(1261223282)
                    MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.FilterGravelBottomTextBox.Focus()
                    Me.FilterGravelBottomTextBox.SelectAll()
                    Successful = False
                End If
            End If
        End If

        If Successful Then
            If (Me.FilterGravelBottomTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982)) And (Me.FilterGravelTopTextBox.Text <> StringDecoder3.DecodeString(490695052)) Then
                ' Worked example: top 120 and bottom 125 give 5 and are rejected, while top 120
                ' and bottom 130 give exactly 10 and pass. Both texts go through CInt first, so
                ' the difference is taken between whole numbers.
                Dim MinDistance As Integer = CInt(Me.FilterGravelBottomTextBox.Text) - CInt(Me.FilterGravelTopTextBox.Text)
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
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.FilterGravelTopTextBox.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.FilterGravelBottomTextBox.Text, -1)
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
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.FilterGravelTopTextBox.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.FilterGravelBottomTextBox.Text, -1)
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
    ''' Runs the same staged checks for a bentonite layer, with BentoniteTopTextBox as the top
    ''' depth and BentoniteBottomTextBox as the bottom depth. The result feeds the same True/False
    ''' contract as the bentonite validator.
    ''' </summary>
    Private Function ValidateFilterShingleLayers() As Boolean
        Dim Successful As Boolean
        Dim strError As String
        Successful = True

        If Successful Then
            If (Me.BentoniteBottomTextBox.Text = Global.Resources.StringDecoder.GetString(1261222976)) Or (Me.BentoniteTopTextBox.Text = Global.Resources.CharTable.Decrypt(1261222980)) Then
                MsgBox(Global.Resources.StringDecoder2.Decode(1261223285), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                If Me.BentoniteBottomTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982) Then
                    Me.BentoniteBottomTextBox.Focus()
                End If
                If Me.BentoniteTopTextBox.Text = StringDecoder.Decode(490695054) Then
                    Me.BentoniteTopTextBox.Focus()
                End If
                Successful = False
            End If
        End If

        ' This stage is reached only after the resource-value check above has passed. It then
        ' converts both boxes with CInt and rejects a bottom depth smaller than the top, selecting
        ' BentoniteBottomTextBox for correction.
        If Successful Then
            If (Me.BentoniteBottomTextBox.Text <> StringDecoder3.DecodeString(490695052)) And (Me.BentoniteTopTextBox.Text <> Global.Resources.StringDecoder3.GetString(1261222982)) Then
                If CInt(Me.BentoniteBottomTextBox.Text) < CInt(Me.BentoniteTopTextBox.Text) Then
                    strError = StringDecoder3.DecodeString(490694800) & Me.BentoniteBottomTextBox.Text & StringDecoder2.DecodeString(490694810) & Me.BentoniteTopTextBox.Text & Global.Resources.StringDecoder3.GetString(1261223280)
                    MsgBox(strError, MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                    Me.BentoniteBottomTextBox.Focus()
                    Me.BentoniteBottomTextBox.SelectAll()
                    Successful = False
                End If
            End If
        End If

        ' The same 10-unit minimum gap applies here. For example, top 40 and bottom 45 are
        ' rejected, and the message shows 5.
        If Successful Then
            If (Me.BentoniteBottomTextBox.Text <> Global.Resources.StringDecoder.GetString(1261222976)) And (Me.BentoniteTopTextBox.Text <> StringDecoder.Decode(490695054)) Then
                Dim MinDistance As Integer = CInt(Me.BentoniteBottomTextBox.Text) - CInt(Me.BentoniteTopTextBox.Text)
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
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.BentoniteTopTextBox.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.BentoniteBottomTextBox.Text, -1)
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
                    Dim Top2 As Double = DrillingHelpers.ParseNumber(Me.BentoniteTopTextBox.Text, -1)
                    Dim Bottom2 As Double = DrillingHelpers.ParseNumber(Me.BentoniteBottomTextBox.Text, -1)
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
    ''' Fails only when TopOfPipeTextBox and TopOfPipeDecimalTextBox both match their resource values, because
    ''' the test uses And rather than Or. The focus then moves to TopOfPipeTextBox so the user can start
    ''' there.
    ''' </summary>
    Private Function ValidateDepthEntries() As Boolean
        Dim Successful As Boolean
        Successful = True

        If Successful Then
            If (Me.TopOfPipeTextBox.Text = StringDecryptor.DecodeString(1261222979)) And (Me.TopOfPipeDecimalTextBox.Text = Global.Resources.StringDecoder3.GetString(1261222982)) Then
                MsgBox(Global.Resources.StringDecoder.GetString(1261223291), MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
                Me.TopOfPipeTextBox.Focus()
                Successful = False
            End If
        End If

        Return Successful
    End Function

End Class
End Namespace

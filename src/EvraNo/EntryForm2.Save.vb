Imports [Shared]

Namespace EvraNo
Partial Public Class EntryForm2
    Inherits Form

    ''' <summary>
    ''' Each stored field is compared with the value built from its controls and is written, with
    ''' MarkDataChanged called, only when they differ, so committing an untouched form marks nothing
    ''' as changed.
    ''' </summary>
    Private Sub CommitSampleEdits()

        'Pouring
        inflowComboBox.Focus()
        If _groundWaterSample.Pouring <> inflowComboBox.Text Then
            _groundWaterSample.Pouring = inflowComboBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Farbe
        If _groundWaterSample.Colour <> TypeComboBox.Text Then
            _groundWaterSample.Colour = TypeComboBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Klarheit
        If _groundWaterSample.Clarity <> clarityTextBox.Text Then
            _groundWaterSample.Clarity = clarityTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Abweichung
        If _groundWaterSample.Deviation <> CategoryComboBox.Text Then
            _groundWaterSample.Deviation = CategoryComboBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Eigengeruch
        If _groundWaterSample.Smell <> odorTextBox.Text Then
            _groundWaterSample.Smell = odorTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Geleerte Wassermenge
        If pumpedVolumeUnitButton.Text = "UT" Then
            ' The mode text picks the stored form: with "UT" the volume is stored as typed, and
            ' with an empty mode " l" is appended, so "12" becomes "12 l". Any other mode text
            ' leaves PumpedVolume untouched.
            If _groundWaterSample.PumpedVolume <> DescriptionTextBox.Text Then
                _groundWaterSample.PumpedVolume = DescriptionTextBox.Text
                DrillingHelpers.MarkDataChanged()
            End If
        End If
        If pumpedVolumeUnitButton.Text = "" Then
            If _groundWaterSample.PumpedVolume <> DescriptionTextBox.Text & " l" Then
                _groundWaterSample.PumpedVolume = DescriptionTextBox.Text & " l"
                DrillingHelpers.MarkDataChanged()
            End If
        End If

        'Entleerzeit
        If _groundWaterSample.PumpingDuration <> pumpingTimeTextBox.Text Then
            _groundWaterSample.PumpingDuration = pumpingTimeTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Aufschwimmende Schicht
        If _groundWaterSample.FlotingLayer <> ValueTextBox.Text Then
            _groundWaterSample.FlotingLayer = ValueTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Sinkende Schicht
        If _groundWaterSample.SinkLayer <> CodeTextBox.Text Then
            _groundWaterSample.SinkLayer = CodeTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Tiefe des Grundwasserspiegels
        If _groundWaterSample.DepthGroundWaterLevel <> ComputeGroundWaterDepth(DateTextBox.Text & "." & SuffixTextBox.Text, mvpBpbButton.Text, groundWaterUnitLabel.Text) Then
            _groundWaterSample.DepthGroundWaterLevel = ComputeGroundWaterDepth(DateTextBox.Text & "." & SuffixTextBox.Text, mvpBpbButton.Text, groundWaterUnitLabel.Text)
            DrillingHelpers.MarkDataChanged()
        End If

        'pH-Wert
        If _groundWaterSample.pH <> phTextBox.Text & IIf(phDecimalTextBox.Text <> "", ".", "").ToString & phDecimalTextBox.Text Then
            _groundWaterSample.pH = phTextBox.Text & IIf(phDecimalTextBox.Text <> "", ".", "").ToString & phDecimalTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Einheit der Leitfähigkeit
        If _groundWaterSample.ECUnit <> ecUnitButton.Text And (SearchTextBox.Text <> "" Or ReadingTextBox.Text <> "UT") Then
            _groundWaterSample.ECUnit = ecUnitButton.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Leitfähigkeit
        If ecUnitButton.Text = "UT" Then
            ReadingTextBox.Text = ""
        End If
        ' EC is the JoinParts result of SearchTextBox and ReadingTextBox.
        If _groundWaterSample.EC <> DrillingHelpers.JoinParts("", SearchTextBox.Text, ReadingTextBox.Text, "UT") Then
            _groundWaterSample.EC = DrillingHelpers.JoinParts("", SearchTextBox.Text, ReadingTextBox.Text, "")
            DrillingHelpers.MarkDataChanged()
        End If

        'Temperatur
        If _groundWaterSample.Temperature <> IIf(Mid(temperaturePlusMinButton.Text, 2, 1) = ",", "UT" & temperatureTextBox.Text & IIf(temperatureDecimalTextBox.Text <> "UT", ",", "").ToString & temperatureDecimalTextBox.Text, temperatureTextBox.Text & IIf(temperatureDecimalTextBox.Text <> "", ".", "").ToString & temperatureDecimalTextBox.Text).ToString Then
            _groundWaterSample.Temperature = IIf(Mid(temperaturePlusMinButton.Text, 2, 1) = ",", "UT" & temperatureTextBox.Text & IIf(temperatureDecimalTextBox.Text <> "UT", ",", "").ToString & temperatureDecimalTextBox.Text, temperatureTextBox.Text & IIf(temperatureDecimalTextBox.Text <> "", ".", "").ToString & temperatureDecimalTextBox.Text).ToString
            DrillingHelpers.MarkDataChanged()
        End If

        'O2-Gehalt
        If _groundWaterSample.O2 <> oxygenTextBox.Text & IIf(oxygenDecimalTextBox.Text <> "", ",", "").ToString & oxygenDecimalTextBox.Text Then
            _groundWaterSample.O2 = oxygenTextBox.Text & IIf(oxygenDecimalTextBox.Text <> "", ",", "").ToString & oxygenDecimalTextBox.Text
            DrillingHelpers.MarkDataChanged()
        End If

        'Redoxpotential
        If _groundWaterSample.Redox <> IIf(Mid(redoxPlusMinButton.Text, 6, 1) = ",", "UT" & redoxTextBox.Text & IIf(redoxDecimalTextBox.Text <> "UT", ",", "").ToString & redoxDecimalTextBox.Text, redoxTextBox.Text & IIf(redoxDecimalTextBox.Text <> "", ".", "").ToString & redoxDecimalTextBox.Text).ToString Then
            _groundWaterSample.Redox = IIf(Mid(redoxPlusMinButton.Text, 6, 1) = ",", "UT" & redoxTextBox.Text & IIf(redoxDecimalTextBox.Text <> "UT", ",", "").ToString & redoxDecimalTextBox.Text, redoxTextBox.Text & IIf(redoxDecimalTextBox.Text <> "", ".", "").ToString & redoxDecimalTextBox.Text).ToString
            DrillingHelpers.MarkDataChanged()
        End If

    End Sub

    ''' <summary>
    ''' The result starts as "UT". When EC is not "UT", mvpBpbButton.Text decides: empty keeps EC as
    ''' is, and "UT" subtracts the tube top from the parsed EC, so "3.5" with a top of "0.5" gives
    ''' "3". Any other text keeps "UT". If EC1 is empty, "0." is then put in front of whatever was
    ''' built.
    ''' </summary>
    Private Function ComputeGroundWaterDepth(ByVal EC As String, ByVal ECFULL As String, ByVal EC1 As String) As String
        Dim tmp As String = "UT"

        If EC <> "UT" Then
            If mvpBpbButton.Text = "" Then
                tmp = EC
            End If
            If mvpBpbButton.Text = "UT" Then
                tmp = CStr(DrillingHelpers.ParseNumber(EC, -1) - DrillingHelpers.ParseNumber(curGaugetube.GaugeTubeTopRelatedToSurfaceLevel, 0))
            End If
        End If

        If EC1 = "" Then
            tmp = "0." & tmp
        End If

        Return tmp
    End Function

    ''' <summary>
    ''' Focus moves to odorTextBox only when groundWaterColorTextBox or CategoryComboBox holds it; otherwise
    ''' focus is left alone.
    ''' </summary>
    Private Sub RestoreFocus()
        If groundWaterColorTextBox.Focused Or CategoryComboBox.Focused Then
            odorTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A warning appears only when the water depth lies below both the filter bottom and the
    ''' drilling depth. With a filter bottom of 10 and a drilling depth of 12, a depth of 12.5 is
    ''' rejected, while 11 passes because it is not below 12.
    ''' </summary>
    Private Function ValidateDepthRange() As Boolean
        Dim result As Boolean = True

        If Not (result) Then
            Return False
        End If

        ' The two depth fields are joined with SharedState.Rds between them before parsing, the
        ' same pair of fields that CommitSampleEdits stores.
        Dim comma As Double = DrillingHelpers.ParseDoubleSafe(DateTextBox.Text & SharedState.Rds & SuffixTextBox.Text)

        Dim filterBottom As Integer = DrillingHelpers.ParseIntegerSafe(curGaugetube.DepthFilterBottom)

        Dim drillingDepth As Integer = DrillingHelpers.ParseIntegerSafe(DrillingHelpers.GetLastLevelDepthBottom(curDrilling))


        If comma > filterBottom And comma > drillingDepth Then
            MsgBox("Achtung Tiefe des Grundwassers liegt unterhalb der Filteroberkante und der Bohrtiefe!" & vbNewLine & "GW: " & comma & "m << Filter Bottom: " & filterBottom & "m > Drilling Depth: " & drillingDepth & "m", MsgBoxStyle.Exclamation, SharedState.strDialogTitle)
            ' Focusing and selecting DateTextBox lets the user type over the rejected depth
            ' straight away.
            DateTextBox.Focus()
            DateTextBox.SelectAll()
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub OnContentPanelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContentPanel.Click
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
    End Sub

    ''' <summary>
    ''' The flag is cleared around the layout change, so if UpdateSampleState runs meanwhile it only
    ''' mirrors the panel state and does not disable the panel; the same pattern is used in the next
    ''' three handlers.
    ''' </summary>
    Private Sub OnOdorGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles odorTextBox.GotFocus
        SharedState.blnLocalSIPChanged = False
        DrillingHelpers.EnableSipLayout(Me, ContentPanel)
        SharedState.blnLocalSIPChanged = True
    End Sub

    Private Sub OnOdorLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles odorTextBox.LostFocus
        SharedState.blnLocalSIPChanged = False
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        SharedState.blnLocalSIPChanged = True
    End Sub

    Private Sub OnClarityGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles clarityTextBox.GotFocus
        SharedState.blnLocalSIPChanged = False
        DrillingHelpers.EnableSipLayout(Me, ContentPanel)
        SharedState.blnLocalSIPChanged = True
    End Sub

    Private Sub OnClarityLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles clarityTextBox.LostFocus
        SharedState.blnLocalSIPChanged = False
        DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
        SharedState.blnLocalSIPChanged = True
    End Sub

    ''' <summary>
    ''' With the flag set, both branches disable KeyboardInputPanel. An enabled panel is answered
    ''' with EnableSipLayout and a disabled one with CollapseSipPanel. The flag is cleared during
    ''' that change, so a nested call takes the else branch. With the flag clear, the layout simply
    ''' follows the panel's current Enabled state.
    ''' </summary>
    Private Sub UpdateSampleState(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyboardInputPanel.EnabledChanged
        If SharedState.blnLocalSIPChanged Then
            If KeyboardInputPanel.Enabled Then
                SharedState.blnLocalSIPChanged = False
                KeyboardInputPanel.Enabled = False
                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
                SharedState.blnLocalSIPChanged = True
            ElseIf Not KeyboardInputPanel.Enabled Then
                SharedState.blnLocalSIPChanged = False
                KeyboardInputPanel.Enabled = False
                DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
                SharedState.blnLocalSIPChanged = True
            End If
        Else
            If KeyboardInputPanel.Enabled Then
                DrillingHelpers.EnableSipLayout(Me, ContentPanel)
            Else
                DrillingHelpers.CollapseSipPanel(Me, ContentPanel)
            End If
        End If
    End Sub

End Class
End Namespace

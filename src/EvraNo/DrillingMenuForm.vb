#Region " Imports "

#End Region

Namespace EvraNo
''' <summary>
''' Holds one drilling layer for display. The caller must assign curProject, curDrilling and
''' curDrillingLevel before the form loads, because the Load handler reads them at once to fill the
''' labels.
''' </summary>
Public Class DrillingMenuForm

#Region " Public variables "
    ''' <summary>
    ''' curProject has no New, so it stays Nothing unless the caller sets it. Every child screen
    ''' receives this value as it stands.
    ''' </summary>
    Public curProject As B2B6DataProject
    ''' <summary>
    ''' Both of these start as newly constructed objects. If the caller never replaces them, the
    ''' labels show the values of an empty drilling and layer.
    ''' </summary>
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curDrillingLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
#End Region

#Region " Public Subs (Code gestructureerde argumenten) "

#End Region

#Region " Extra Finctions "


#End Region

#Region " Form Loads "
    ''' <summary>
    ''' Runs once when the form loads. The wait cursor covers the label filling, and the default
    ''' cursor is restored only after the focus choice.
    ''' </summary>
    Private Sub fLoad_Grondsoort(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Te openen voor het laden
        Cursor.Current = Cursors.WaitCursor
        Load_Details()

        ' When the natural-admixture button is disabled, focus moves to the colour/odour/oil
        ' button, which is next in tab order (TabIndex 2 after 1).
        If NaturalInclusionsButton.Enabled = False Then
            ColorOdorOilButton.Focus()
        End If

        'Te openen na het laden
        Cursor.Current = Cursors.Default
        ' Every handler ends by assigning mnuMenu back to Menu, so the form keeps its own menu bar
        ' after loading, saving or returning from a child dialog.
        Me.Menu = mnuMenu
    End Sub
#End Region

#Region " Buttons "
    Private Sub SaveMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        ' Saving is handed to MainForm2's cmdSave_Click with this item's sender and event args.
        ' This menu item has no save logic of its own.
        My.Forms.MainForm2.cmdSave_Click(sender, e)

        Me.Menu = mnuMenu
    End Sub

    Private Sub NaturalInclusionsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NaturalInclusionsButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' Each entry button follows the same pattern. The child form gets the same three object
        ' references this form holds and is shown modally. The Using block disposes it when the
        ' dialog closes.
        Using f As New SoilLayerForm
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel

            ' This is an exact, case-sensitive string comparison against the soil code text set in
            ' Load_Details. Only "Bijzondere laag" sets the flag; any other text clears it.
            If SoilCodeLabel.Text = "Bijzondere laag" Then
                f.blnBijzonderelaag = True
            Else
                f.blnBijzonderelaag = False
            End If
            f.ShowDialog()
        End Using
        ' The shared blnCloseCallingForm flag is reset to False after every dialog, whatever the
        ' child left in it.
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub

    Private Sub ColorOdorOilButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorOdorOilButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using f As New SmartFieldForm3
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel

            f.ShowDialog()
        End Using
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub

    Private Sub AnomaliesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnomaliesButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using f As New SmartFieldForm4
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel
            f.ShowDialog()
        End Using
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub

    Private Sub LayerSamplesBarcodesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LayerSamplesBarcodesButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using f As New SampleEntryForm
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel
            f.ShowDialog()
        End Using
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub

    Private Sub TrenchDetailsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrenchDetailsButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using f As New TestTrenchForm
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel
            f.ShowDialog()
        End Using
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub

    Private Sub CollectSamplesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CollectSamplesButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using f As New LabTransferForm
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel
            ' The three sample buttons open the same LabTransferForm. They differ only in this
            ' name: "Verzamelmonster", "Fijne fractie" or "Grove fractie".
            f.strSampleName = "Verzamelmonster"
            f.ShowDialog()
        End Using
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub

    Private Sub FineFractionButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FineFractionButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using f As New LabTransferForm
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel
            f.strSampleName = "Fijne fractie"
            f.ShowDialog()
        End Using
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub
    Private Sub CoarseFractionButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CoarseFractionButton.Click
        Cursor.Current = Cursors.WaitCursor

        Using f As New LabTransferForm
            f.curProject = Me.curProject
            f.curDrilling = Me.curDrilling
            f.curDrillingLevel = Me.curDrillingLevel
            f.strSampleName = "Grove fractie"
            f.ShowDialog()
        End Using
        [Shared].SharedState.blnCloseCallingForm = False

        Me.Menu = mnuMenu
    End Sub
#End Region
#Region "Subs"

    'Voorzien inladen detailgegevens
    Private Sub Load_Details()
        BoringNumberLabel.Text = curDrilling.ID.ToString
        LayerNumberLabel.Text = curDrillingLevel.ID.ToString
        ' The range uses each depth's default ToString. For example, a top of 0.5 and a bottom of
        ' 1.2 show as "0.5 - 1.2" with current culture formatting.
        DepthRangeLabel.Text = curDrillingLevel.DepthTop.ToString & " - " & curDrillingLevel.DepthBottom.ToString
        ' Only the first row returned for the four fraction values is shown. An empty result would
        ' fail on the (0) index. The shown text also decides the special-layer flag passed to
        ' SoilLayerForm.
        SoilCodeLabel.Text = [Shared].DrillingHelpers.BuildTranslationRows(curDrillingLevel.Shingle, curDrillingLevel.Peat, curDrillingLevel.Clay, curDrillingLevel.Loam)(0)
    End Sub
#End Region

#Region "'Variabelen"
#End Region
End Class
End Namespace

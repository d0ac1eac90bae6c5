Imports [Shared]

Namespace EvraNo
Partial Public Class frm3fast
    Inherits System.Windows.Forms.Form

    '********************* generic vars *****************************
    '********************* end of generic vars **********************

    Private Sub BuildDeviationLists()
        ' Seeds slots 0 to 24 only when slot 0 is still Nothing, so the shared array must already
        ' hold at least 25 elements; later calls skip this and keep whatever earlier runs added.
        If SharedState.strAfwijkingenAndersArr(0) Is Nothing Then
            SharedState.strAfwijkingenAndersArr(0) = ""
            SharedState.strAfwijkingenAndersArr(1) = ""
            SharedState.strAfwijkingenAndersArr(2) = ""
            SharedState.strAfwijkingenAndersArr(3) = ""
            SharedState.strAfwijkingenAndersArr(4) = ""
            SharedState.strAfwijkingenAndersArr(5) = ""
            SharedState.strAfwijkingenAndersArr(6) = ""
            SharedState.strAfwijkingenAndersArr(7) = ""
            SharedState.strAfwijkingenAndersArr(8) = ""
            SharedState.strAfwijkingenAndersArr(9) = ""
            SharedState.strAfwijkingenAndersArr(10) = ""
            SharedState.strAfwijkingenAndersArr(11) = ""
            SharedState.strAfwijkingenAndersArr(12) = ""
            SharedState.strAfwijkingenAndersArr(13) = ""
            SharedState.strAfwijkingenAndersArr(14) = ""
            SharedState.strAfwijkingenAndersArr(15) = ""
            SharedState.strAfwijkingenAndersArr(16) = ""
            SharedState.strAfwijkingenAndersArr(17) = ""
            SharedState.strAfwijkingenAndersArr(18) = ""
            SharedState.strAfwijkingenAndersArr(19) = ""
            SharedState.strAfwijkingenAndersArr(20) = ""
            SharedState.strAfwijkingenAndersArr(21) = ""
            SharedState.strAfwijkingenAndersArr(22) = ""
            SharedState.strAfwijkingenAndersArr(23) = ""
            SharedState.strAfwijkingenAndersArr(24) = ""
        End If
        ' Walks every level of every drilling in the current project and checks its three
        ' deviation texts against the shared list; curProject must be set before this runs.
        If Not curProject.SIKB2000Drillings Is Nothing Then
            For Each Drilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                If Not Drilling.DrillingLevels Is Nothing Then
                    For Each Level As B2B6DataProjectSIKB2000DrillingDrillingLevel In Drilling.DrillingLevels
                        ' All three flags are worked out before anything is inserted; a text equal
                        ' to one that is inserted later in this level is marked as found.
                        Dim boolWeg1Gevonden As Boolean = False
                        Dim boolWeg2Gevonden As Boolean = False
                        Dim boolWeg3Gevonden As Boolean = False
                        ' A linear scan over the whole array, which grows as texts are added, so
                        ' each level costs a pass per text over the full list.
                        For I As Integer = 0 To UBound(SharedState.strAfwijkingenAndersArr)
                            If SharedState.strAfwijkingenAndersArr(I) = Level.DeviationDifferent1Text Then
                                boolWeg1Gevonden = True
                                Exit For
                            End If
                        Next
                        For I As Integer = 0 To UBound(SharedState.strAfwijkingenAndersArr)
                            If SharedState.strAfwijkingenAndersArr(I) = Level.DeviationDifferent2Text Then
                                boolWeg2Gevonden = True
                                Exit For
                            End If
                        Next
                        For I As Integer = 0 To UBound(SharedState.strAfwijkingenAndersArr)
                            If SharedState.strAfwijkingenAndersArr(I) = Level.DeviationDifferent3Text Then
                                boolWeg3Gevonden = True
                                Exit For
                            End If
                        Next
                        If Level.DeviationDifferent2Text = Level.DeviationDifferent3Text Then
                            boolWeg2Gevonden = True
                        End If
                        If Level.DeviationDifferent1Text = Level.DeviationDifferent3Text OrElse Level.DeviationDifferent1Text = Level.DeviationDifferent2Text Then
                            boolWeg1Gevonden = True
                        End If
                        ' Missing texts go to PrependToArray in the order 3, 2, 1, and each result
                        ' replaces the shared array, so the next scan sees the new entries.
                        If boolWeg3Gevonden = False Then
                            SharedState.strAfwijkingenAndersArr = DrillingHelpers.PrependToArray(Level.DeviationDifferent3Text, SharedState.strAfwijkingenAndersArr)
                        End If
                        If boolWeg2Gevonden = False Then
                            SharedState.strAfwijkingenAndersArr = DrillingHelpers.PrependToArray(Level.DeviationDifferent2Text, SharedState.strAfwijkingenAndersArr)
                        End If
                        If boolWeg1Gevonden = False Then
                            SharedState.strAfwijkingenAndersArr = DrillingHelpers.PrependToArray(Level.DeviationDifferent1Text, SharedState.strAfwijkingenAndersArr)
                        End If

                    Next
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Hands the current project to DrillingHelpers.LoadDrillingSystems; whatever that helper
    ''' changes is not reflected in the two shared lists until they are rebuilt.
    ''' </summary>
    Private Sub LoadDrillingSystems()
        Call DrillingHelpers.LoadDrillingSystems(curProject)
    End Sub
    Private Sub BuildSurfaceTypeList()
        ' Same seeding rule as the deviation list, but for 12 slots (0 to 11), again only when
        ' slot 0 is Nothing.
        If SharedState.strMaaiveldTypenArr(0) Is Nothing Then
            SharedState.strMaaiveldTypenArr(0) = ""
            SharedState.strMaaiveldTypenArr(1) = ""
            SharedState.strMaaiveldTypenArr(2) = ""
            SharedState.strMaaiveldTypenArr(3) = ""
            SharedState.strMaaiveldTypenArr(4) = ""
            SharedState.strMaaiveldTypenArr(5) = ""
            SharedState.strMaaiveldTypenArr(6) = ""
            SharedState.strMaaiveldTypenArr(7) = ""
            SharedState.strMaaiveldTypenArr(8) = ""
            SharedState.strMaaiveldTypenArr(9) = ""
            SharedState.strMaaiveldTypenArr(10) = ""
            SharedState.strMaaiveldTypenArr(11) = ""
        End If
        ' Collects one surface type per drilling and adds only values not yet in the list, so
        ' repeated types across drillings appear once.
        If Not curProject.SIKB2000Drillings Is Nothing Then
            For Each Drilling As B2B6DataProjectSIKB2000Drilling In curProject.SIKB2000Drillings
                Dim Found As Boolean = False
                For I As Integer = 0 To UBound(SharedState.strMaaiveldTypenArr)
                    If SharedState.strMaaiveldTypenArr(I) = Drilling.SurfaceType Then
                        Found = True
                        Exit For
                    End If
                Next I
                If Found = False Then
                    ' Grows the array by one element, keeping its contents, so there is room to
                    ' shift everything from slot 1 onward.
                    ReDim Preserve SharedState.strMaaiveldTypenArr(UBound(SharedState.strMaaiveldTypenArr) + 1)
                    ' Shifts from the top down so no value is overwritten before it is copied;
                    ' slot 0 never moves, and new types always land at slot 1. For example, with
                    ' slots 0 to 11, ReDim makes 12 the upper bound, the loop copies 11 to 12 down
                    ' to 1 to 2, and slot 1 receives the new type. A one-element array skips the
                    ' loop and just fills slot 1.
                    For I As Integer = UBound(SharedState.strMaaiveldTypenArr) - 1 To 1 Step -1
                        SharedState.strMaaiveldTypenArr(I + 1) = SharedState.strMaaiveldTypenArr(I)
                    Next I
                    ' Because each new type goes to slot 1, later drillings appear above earlier
                    ' ones, just below the fixed slot 0.
                    SharedState.strMaaiveldTypenArr(1) = Drilling.SurfaceType
                End If
            Next
        End If
    End Sub
    Private Sub PopulateFilterOptions()
        ' Appends fixed entries without clearing first, so calling this more than once repeats
        ' every list. ModeComboBox gets 25 entries here.
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")
        Me.ModeComboBox.Items.Add("")

        ' SoilComboBox gets 4 fixed entries.
        Me.SoilComboBox.Items.Add("")
        Me.SoilComboBox.Items.Add("")
        Me.SoilComboBox.Items.Add("")
        Me.SoilComboBox.Items.Add("")

        ' LevelBox gets 11 fixed entries.
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")
        Me.LevelBox.Items.Add("")

        ' TypeBox gets 3 fixed entries.
        Me.TypeBox.Items.Add("")
        Me.TypeBox.Items.Add("")
        Me.TypeBox.Items.Add("")

        ' YearBox gets 11 fixed entries.
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")
        Me.YearBox.Items.Add("")

        ' RegionBox gets 3 fixed entries.
        Me.RegionBox.Items.Add("")
        Me.RegionBox.Items.Add("")
        Me.RegionBox.Items.Add("")

        ' ModeBox gets 13 fixed entries, the last of the option lists filled here.
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
        Me.ModeBox.Items.Add("")
    End Sub
    Private Sub ApplyFilter(ByVal strFilter As String)
        ' Clears SortBox first, so its contents always reflect only the latest filter string.
        SortBox.Items.Clear()
        ' Splits the filter through DrillingHelpers.SplitByDelimiter. Each part is then tested on
        ' its own.
        Dim strParts() As String = DrillingHelpers.SplitByDelimiter(strFilter, "")
        For I As Integer = 0 To UBound(strParts)
            ' The seven tests are separate If blocks, not ElseIf. A part that meets more than one
            ' of them adds an item for each match, and a part that meets none adds nothing.
            If strParts(I) = "" Then
                SortBox.Items.Add("")
            End If
            If strParts(I) = "" Then
                SortBox.Items.Add("")
            End If
            If strParts(I) = "" Then
                SortBox.Items.Add("")
            End If
            If strParts(I) = "" Then
                SortBox.Items.Add("")
            End If
            If strParts(I) = "" Then
                SortBox.Items.Add("")
            End If
            If strParts(I) = "" Then
                SortBox.Items.Add("")
            End If
            If strParts(I) = "" Then
                SortBox.Items.Add("")
            End If
        Next I
    End Sub
    Private Sub ResetControlLayout()
        ' Rebuilds the status font at size 8, regular, and keeps the current font name, so any
        ' bold or other size set earlier is dropped.
        StatusLabel.Font = New System.Drawing.Font(Me.StatusLabel.Font.Name, 8, System.Drawing.FontStyle.Regular)
        FilterBox.Items.Clear()
        FilterBox.Visible = False
        ' Positions are given in base units and multiplied by SharedState.intPixelFactor. With a
        ' factor of 2, FilterBox and NotesTextBox both start at 202.
        FilterBox.Left = 101 * SharedState.intPixelFactor
        ' NotesTextBox shares FilterBox's left edge, so the two occupy the same column. Only
        ' FilterBox is hidden here.
        NotesTextBox.Left = 101 * SharedState.intPixelFactor
        SortBox.Items.Clear()
        ' SortBox spans base units 181 to 235, or 362 to 470 with a factor of 2, and is hidden
        ' after being cleared.
        SortBox.Left = 181 * SharedState.intPixelFactor
        SortBox.Width = 54 * SharedState.intPixelFactor
        SortBox.Visible = False
        ' The remaining steps hide the optional entry controls and empty their lists, so the
        ' screen starts with no leftover choices.
        CommentTextBox.Visible = False
        CategoryBox.Items.Clear()
        CategoryBox.Visible = False
        EnableCheckBox.Visible = False
        ' Also unchecks EnableCheckBox, not just hides it, so a later show starts unchecked.
        EnableCheckBox.Checked = False
        ' ItemList is emptied but stays visible, unlike the other cleared lists.
        ItemList.Items.Clear()
        SecondaryButton.Visible = False
        DeleteItemButton.Visible = False
        NameTextBox.Visible = False
        ActiveCheckBox.Visible = False
    End Sub
End Class
End Namespace

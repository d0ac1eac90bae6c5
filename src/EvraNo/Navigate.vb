Namespace EvraNo
''' <summary>
''' Moves keyboard focus among the controls directly inside a panel in response to arrow-key
''' navigation, and each public method returns True once it has focused a control. Up and Down
''' choose by position: they compare the focused control's top and bottom edges and horizontal
''' centre with every visible TextBox, ComboBox, Button or CheckBox. Left and Right step through
''' TabIndex values and step over disabled or hidden targets. All four first check the shared
''' message panel and give up while it is showing. They then find the focused child and end by
''' focusing the chosen control and passing it to the shared selection helper.
''' </summary>
Public Class Navigate
    Public Function Up(ByVal pnlachtergrond As Control) As Boolean
        ' Any exception lands in the empty Catch, so the caller gets the default False and focus
        ' only changes if Focus already ran.
        Try
            'controleer op aanwezigheid van een openstaande messagebox

            If MessagePopUp() = True Then Exit Function


            'Controleert waar de cursor staat 
            'probeer vast te stellen waar cursor staat
            Dim Huidig As Control = [Shared].DrillingHelpers.FindFocusedChild(pnlachtergrond)

            Dim Naast As Control
            Naast = Nothing

            Dim c As Control

            ' When a ComboBox or ListBox has focus the method returns False and leaves focus where
            ' it is.
            If TypeOf Huidig Is System.Windows.Forms.ComboBox = True Or TypeOf Huidig Is System.Windows.Forms.ListBox = True Then
                Exit Function
            End If

            For Each c In pnlachtergrond.Controls
                ' Only the four input types count as targets; labels and any other child jump to
                ' the loop's end label.
                If Not (TypeOf c Is TextBox Or TypeOf c Is ComboBox Or TypeOf c Is Button Or TypeOf c Is CheckBox) Then GoTo 100

                If c.Visible = False Then GoTo 100

                ' A candidate lies above when its bottom row is at most one pixel below the
                ' current top. Example: current at Y=100, candidate at Y=80 with height 20 ends at
                ' 99, and 100 >= 98 holds. The current control itself fails the test unless it is
                ' two pixels high or less.
                If Y_position_start(Huidig) >= Y_position_end(c) Or Y_position_start(Huidig) >= (Y_position_end(c) - 1) Then
                    ' check of deze dichterbij staat dan de ander
                    If Naast Is Nothing Then Naast = c

                    ' The first qualifying control seeds Naast; a later one replaces it if it is
                    ' nearer vertically, or equally near and no farther by horizontal centre. On ties
                    ' the later control in the Controls collection wins, so the result depends on
                    ' collection order.
                    If Y_position_start(Huidig) - Y_position_end(c) < Y_position_start(Huidig) - Y_position_end(Naast) Then
                        Naast = c
                    ElseIf Y_position_start(Huidig) - Y_position_end(c) = Y_position_start(Huidig) - Y_position_end(Naast) Then
                        'bekijk of de postie nog dichter is
                        If Math.Abs(X_position_center(c) - X_position_center(Huidig)) <= Math.Abs(X_position_center(Naast) - X_position_center(Huidig)) Then
                            Naast = c
                        End If
                    End If
                End If
100:        Next

            ' When nothing lies above, focus stays on the current control and the method still
            ' returns True.
            If Naast Is Nothing Then Naast = Huidig

            Naast.Focus()
            [Shared].DrillingHelpers.FocusAndSelectTextBox(Naast)
            Return True
        Catch ex As Exception

        End Try

    End Function

    Public Function Down(ByVal pnlachtergrond As Control) As Boolean
        Try
            'Controleert waar de cursor staat 
            'probeer vast te stellen waar cursor staat
            'controleer op aanwezigheid van een openstaande messagebox
            If MessagePopUp() = True Then Exit Function


            Dim Huidig As Control = [Shared].DrillingHelpers.FindFocusedChild(pnlachtergrond)
            Dim Naast As Control
            Naast = Nothing

            Dim c As Control

            If TypeOf Huidig Is System.Windows.Forms.ComboBox = True Or TypeOf Huidig Is System.Windows.Forms.ListBox = True Then
                Exit Function
            End If

            For Each c In pnlachtergrond.Controls
                If Not (TypeOf c Is TextBox Or TypeOf c Is ComboBox Or TypeOf c Is Button Or TypeOf c Is CheckBox) Then GoTo 120
                If c.Visible = False Then GoTo 120

                ' This mirrors Up: the candidate's top may be at most one pixel above the current
                ' bottom row. Example: current at Y=40 with height 20 ends at 59, so a control at
                ' Y=60 qualifies because 59 <= 61.
                If Y_position_end(Huidig) <= Y_position_start(c) Or Y_position_end(Huidig) <= (Y_position_start(c) + 1) Then
                    ' check of deze dichterbij staat dan de ander
                    If Naast Is Nothing Then Naast = c

                    ' The same two-step closeness rule as Up applies, using absolute distances.
                    If Math.Abs(Y_position_start(c) - Y_position_end(Huidig)) < Math.Abs(Y_position_start(Naast) - Y_position_end(Huidig)) Then
                        Naast = c
                    ElseIf Math.Abs(Y_position_start(c) - Y_position_end(Huidig)) = Math.Abs(Y_position_start(Naast) - Y_position_end(Huidig)) Then
                        'bekijk of de postie nog dichter is
                        If Math.Abs(X_position_center(c) - X_position_center(Huidig)) <= Math.Abs(X_position_center(Naast) - X_position_center(Huidig)) Then
                            Naast = c
                        End If
                    End If
                End If
120:        Next

            ' Wrap-around: when the current control holds the highest TabIndex among the input
            ' types, the positional choice is discarded and the control with TabIndex 1 is used.
            ' If none has TabIndex 1, GetControl_with_index returns Nothing and the next line
            ' keeps the current control.
            If Huidig.TabIndex = last_index(pnlachtergrond) Then
                Naast = GetControl_with_index(1, pnlachtergrond)
            End If

            If Naast Is Nothing Then Naast = Huidig
            Naast.Focus()
            [Shared].DrillingHelpers.FocusAndSelectTextBox(Naast)
            Return True
        Catch ex As Exception

        End Try


    End Function
    Public Function Right(ByVal pnlachtergrond As Control) As Boolean
        Try

            'Controleert waar de cursor staat 
            'probeer vast te stellen waar cursor staat
            'controleer op aanwezigheid van een openstaande messagebox
            If MessagePopUp() = True Then Exit Function


            Dim Naast As New Control
            Naast = Nothing
            Dim Huidig As Control = [Shared].DrillingHelpers.FindFocusedChild(pnlachtergrond)

            If Huidig Is Nothing = False Then
                Dim c As Control
                For Each c In pnlachtergrond.Controls
                    ' Right accepts any non-Label child, so unlike Up and Down it is not limited
                    ' to the four input types.
                    If TypeOf c Is Label Then GoTo 1

                    ' This guard compares against the total child count, labels included; when the
                    ' current TabIndex exceeds it every child is skipped and focus stays put.
                    If Huidig.TabIndex > pnlachtergrond.Controls.Count - 1 Then GoTo 1 'laatste element

                    If c.TabIndex = Huidig.TabIndex + 1 Then
                        Naast = c
                        Exit For
                    End If
1:                Next
                ' No control at TabIndex + 1 means focus stays on the current control; there is no
                ' wrap here as there is in Down.
                If Naast Is Nothing Then
                    Naast = Huidig
                End If
            Else
                Naast = GetControl_with_index(1, pnlachtergrond)
            End If


            If Naast IsNot Nothing Then
                ' Each following block runs only while the pick so far is disabled or hidden, and
                ' it searches again from the current control's TabIndex with a larger offset (+2,
                ' then +3, +4, +5) rather than from the rejected control. Example: from TabIndex
                ' 3, with 4 disabled, 5 hidden and 6 usable, the passes pick 4, 5 and then 6, and
                ' the last two blocks do nothing.
                If Naast.Enabled = False Or Naast.Visible = False Then
                    If Huidig Is Nothing = False Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 2

                            If Huidig.TabIndex > pnlachtergrond.Controls.Count - 1 Then GoTo 2 'alleen laatste

                            If c.TabIndex = Huidig.TabIndex + 2 Then
                                Naast = c
                                Exit For
                            End If
2:                        Next
                        If Naast Is Nothing Then Naast = Huidig
                    Else
                        Naast.TabIndex = 1
                    End If

                End If
            End If

            If Naast IsNot Nothing Then
                If Naast.Enabled = False Or Naast.Visible = False Then
                    If Huidig Is Nothing = False Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 3

                            If Huidig.TabIndex > pnlachtergrond.Controls.Count - 1 Then GoTo 3  'laatste element

                            If c.TabIndex = Huidig.TabIndex + 3 Then
                                Naast = c
                                Exit For
                            End If
3:                        Next
                        If Naast Is Nothing Then Naast = Huidig
                    Else
                        Naast.TabIndex = 1
                    End If

                End If
            End If

            If Naast IsNot Nothing Then
                If Naast.Enabled = False Or Naast.Visible = False Then
                    If Huidig Is Nothing = False Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 4

                            If Huidig.TabIndex > pnlachtergrond.Controls.Count - 1 Then GoTo 4  'laatste element

                            If c.TabIndex = Huidig.TabIndex + 4 Then
                                Naast = c
                                Exit For
                            End If
4:                        Next
                        If Naast Is Nothing Then Naast = Huidig
                    Else
                        Naast.TabIndex = 1
                    End If

                End If
            End If

            If Naast IsNot Nothing Then
                If Naast.Enabled = False Or Naast.Visible = False Then
                    If Huidig Is Nothing = False Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 5

                            If Huidig.TabIndex > pnlachtergrond.Controls.Count - 1 Then GoTo 5  'laatste
                            If c.TabIndex = Huidig.TabIndex + 5 Then
                                Naast = c
                                Exit For
                            End If
5:                        Next
                        If Naast Is Nothing Then Naast = Huidig
                    Else
                        Naast.TabIndex = 1
                    End If

                End If
            End If

            ' After at most five offsets, the control reached is focused whatever its Enabled or
            ' Visible state.
            Naast.Focus()
            [Shared].DrillingHelpers.FocusAndSelectTextBox(Naast)

            Return True
        Catch ex As Exception

        End Try

    End Function

    Public Function Left(ByVal pnlachtergrond As Control) As Boolean
        Try

            'controleer op aanwezigheid van een openstaande messagebox
            If MessagePopUp() = True Then Exit Function


            Dim Naast As New Control
            Naast = Nothing

            Dim Huidig As Control = [Shared].DrillingHelpers.FindFocusedChild(pnlachtergrond)

            If Huidig IsNot Nothing Then
                Dim c As Control
                For Each c In pnlachtergrond.Controls
                    If TypeOf c Is Label Then GoTo 1
                    ' Left searches only when the current TabIndex is 2 or more, so from 0 or 1
                    ' nothing is found and there is no wrap to the last control. If TabIndex - 1
                    ' is missing, Naast stays Nothing, the later passes are skipped and focus
                    ' stays put.
                    If Huidig.TabIndex >= 2 Then
                        If c.TabIndex = Huidig.TabIndex - 1 Then
                            Naast = c
                            Exit For
                        End If
                    End If
1:              Next
            End If

            If Naast IsNot Nothing Then
                ' While the pick is disabled or hidden, the search retries at TabIndex - 2 through
                ' - 5 from the current control. The >= 2 guard still applies, so from TabIndex 3
                ' the - 3 pass can land on TabIndex 0.
                If (Naast.Enabled = False Or Naast.Visible = False) Then
                    If Huidig IsNot Nothing Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 2
                            If Huidig.TabIndex >= 2 Then
                                If c.TabIndex = Huidig.TabIndex - 2 Then
                                    Naast = c
                                    Exit For
                                End If
                            End If
2:                      Next
                    End If
                End If
            End If

            If Naast IsNot Nothing Then
                If (Naast.Enabled = False Or Naast.Visible = False) Then
                    If Huidig IsNot Nothing Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 3
                            If Huidig.TabIndex >= 2 Then
                                If c.TabIndex = Huidig.TabIndex - 3 Then
                                    Naast = c
                                    Exit For
                                End If
                            End If
3:                      Next
                    End If
                End If
            End If

            If Naast IsNot Nothing Then
                If (Naast.Enabled = False Or Naast.Visible = False) Then
                    If Huidig IsNot Nothing Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 4
                            If Huidig.TabIndex >= 2 Then
                                If c.TabIndex = Huidig.TabIndex - 4 Then
                                    Naast = c
                                    Exit For
                                End If
                            End If
4:                      Next
                    End If
                End If
            End If

            If Naast IsNot Nothing Then
                If (Naast.Enabled = False Or Naast.Visible = False) Then
                    If Huidig IsNot Nothing Then
                        Dim c As Control
                        For Each c In pnlachtergrond.Controls
                            If TypeOf c Is Label Then GoTo 5
                            If Huidig.TabIndex >= 2 Then
                                If c.TabIndex = Huidig.TabIndex - 5 Then
                                    Naast = c
                                    Exit For
                                End If
                            End If

5:                      Next
                    End If
                End If
            End If

            ' Falls back to the current control when no neighbour was found.
            If Naast Is Nothing Then Naast = Huidig

            Naast.Focus()
            [Shared].DrillingHelpers.FocusAndSelectTextBox(Naast)
            Return True
        Catch ex As Exception

        End Try
    End Function


    Private Function Y_position_start(ByVal Huidig As Control) As Double
        Try
            ' Location is relative to the parent panel, so all comparisons are within that panel;
            ' on an exception the Catch ends the function with the default 0.
            Return Huidig.Location.Y
        Catch ex As Exception

        End Try
    End Function

    Private Function Y_position_end(ByVal Huidig As Control) As Double
        Try
            ' The bottom row is inclusive: a control at Y=80 with height 20 ends at 99, not 100.
            Return Huidig.Location.Y + Huidig.Size.Height - 1
        Catch ex As Exception

        End Try
    End Function

    Private Function X_position_center(ByVal Huidig As Control) As Double
        Try
            ' Width / 2 is floating division, so a Button at X=10 with width 51 gives 35.5, while
            ' a TextBox at X=10 uses its left edge, 10, instead of its centre.
            X_position_center = Huidig.Location.X + (Huidig.Size.Width / 2)
            If TypeOf Huidig Is TextBox Then X_position_center = Huidig.Location.X
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the input-type control with the given TabIndex, or Nothing; if several share it the
    ''' last in collection order wins, and Visible and Enabled are not checked.
    ''' </summary>
    Private Function GetControl_with_index(ByVal index As Integer, ByVal pnl As Control) As Control
        Dim c As Control

        GetControl_with_index = Nothing

        For Each c In pnl.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Or TypeOf c Is Button Or TypeOf c Is CheckBox Then
                If c.TabIndex = index Then
                    GetControl_with_index = c
                End If

            End If
        Next
    End Function

    ''' <summary>
    ''' Gives the highest TabIndex among the four input types, or 0 when the panel has none; hidden
    ''' and disabled controls still count.
    ''' </summary>
    Private Function last_index(ByVal pnl As Control) As Integer
        Dim c As Control

        last_index = 0

        For Each c In pnl.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Or TypeOf c Is Button Or TypeOf c Is CheckBox Then
                If c.TabIndex > last_index Then
                    last_index = c.TabIndex
                End If

            End If

        Next

    End Function


    ''' <summary>
    ''' Returns True only when the shared message panel is visible. When the panel is hidden the
    ''' function falls through to the default False, and if reading it throws the Catch also returns
    ''' False, so navigation goes ahead.
    ''' </summary>
    Private Function MessagePopUp() As Boolean
        Try
            If [Shared].SharedState.MessagePanel.Visible = True Then
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace

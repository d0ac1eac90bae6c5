Imports EvraNo

Namespace [Shared]
Partial Friend Module DrillingHelpers
    ''' <summary>
    ''' Walks every project's asbestos inspections, spaces, materials and barcode samples, skipping
    ''' any level that is Nothing, and returns False as soon as one sample's Barcode equals the
    ''' argument. It returns True when nothing matches or there are no projects, so a True result
    ''' means the barcode is not yet used by any asbestos sample.
    ''' </summary>
    Public Function IsBarcodeFreeInAsbestosSamples(ByVal barcode As String) As Boolean
        IsBarcodeFreeInAsbestosSamples = True
        If (SharedState.myB2B6Data.Projects IsNot Nothing) Then
            For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
                If (project.SC540AsbestosInspections IsNot Nothing) Then
                    For Each inspection As B2B6DataProjectSC540AsbestosInspection In project.SC540AsbestosInspections
                        If (inspection.Spaces IsNot Nothing) Then
                            For Each space As B2B6DataProjectSC540AsbestosInspectionSpace In inspection.Spaces
                                If (space.Materials IsNot Nothing) Then
                                    For Each material As B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                                        If (material.BarcodeSamples IsNot Nothing) Then
                                            For Each sample As B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample In material.BarcodeSamples
                                                If sample.Barcode = barcode Then Return False
                                            Next
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Searches one project in two separate places, its generated lab orders and its lab results.
    ''' The result starts False and is set True on any match.
    ''' </summary>
    Public Function ProjectContainsBarcode(ByVal barcode As String, ByVal project As B2B6DataProject) As Boolean
        ProjectContainsBarcode = False
        If project.GeneratedPreparedSIKBLabOrders IsNot Nothing Then
            For Each order As B2B6DataProjectGeneratedPreparedSIKBLabOrder In project.GeneratedPreparedSIKBLabOrders
                If order.Analysemonsters IsNot Nothing Then
                    For Each monster As B2B6DataProjectGeneratedPreparedSIKBLabOrderAnalysemonster In order.Analysemonsters
                        If monster.Barcode IsNot Nothing Then
                            ' UBound gives the last index, so the loop covers every barcode of the
                            ' sample. Exit For leaves only this inner loop, so the outer loops
                            ' keep scanning, but nothing resets the result once it is True.
                            For I As Integer = 0 To UBound(monster.Barcode)
                                If monster.Barcode(I) = barcode Then
                                    ProjectContainsBarcode = True
                                    Exit For
                                End If
                            Next I
                        End If
                    Next
                End If
            Next
        End If
        ' The lab results are scanned even if the lab orders already matched. Or does not
        ' short-circuit, so both barcode1 and barcode2 are compared, and either one matching
        ' counts as found.
        If project.SIKBLabresultaten IsNot Nothing Then
            For Each labResult As B2B6DataProjectSIKBLabresultaat In project.SIKBLabresultaten
                If labResult.projectgegevens IsNot Nothing Then
                    Dim projectGegevens As B2B6DataProjectSIKBLabresultaatProjectgegevens = labResult.projectgegevens
                    If projectGegevens.analysemonsters IsNot Nothing Then
                        Dim analysemonsters As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonster()
                        analysemonsters = projectGegevens.analysemonsters
                        Dim analysemonster As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonster
                        For Each analysemonster In analysemonsters
                            If analysemonster.deelmonsters IsNot Nothing Then
                                Dim deelmonsters As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterDeelmonster()
                                deelmonsters = analysemonster.deelmonsters
                                Dim deelmonster As B2B6DataProjectSIKBLabresultaatProjectgegevensAnalysemonsterDeelmonster
                                For Each deelmonster In deelmonsters
                                    If deelmonster.barcode1 = barcode Or deelmonster.barcode2 = barcode Then
                                        ProjectContainsBarcode = True
                                        ' As above, this leaves only the loop over deelmonsters,
                                        ' and the scan then goes on with the next analysemonster.
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Function


    ''' <summary>
    ''' Invalidate only queues a repaint. Shapes drawn on the form by the Draw helpers below are not
    ''' part of its paint handling, so the repaint removes them.
    ''' </summary>
    Public Sub RefreshForm(ByVal form As Windows.Forms.Form)
        form.Invalidate()
    End Sub

    Public Sub DrawLine(ByVal form As System.Windows.Forms.Form, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal color As System.Drawing.Color, ByVal width As Integer)
        ' Each call creates a new Graphics for the form's client area and a new Pen. Coordinates
        ' are client pixels, and the line goes from (x1, y1) to (x2, y2).
        Dim graphics As System.Drawing.Graphics = form.CreateGraphics()
        Dim pen As New System.Drawing.Pen(color, width)
        graphics.DrawLine(pen, x1, y1, x2, y2)
        pen.Dispose()
        graphics.Dispose()
    End Sub

    Public Sub DrawEllipse(ByVal form As System.Windows.Forms.Form, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal color As System.Drawing.Color, ByVal penWidth As Integer)
        ' The ellipse is fitted inside the box whose top-left corner is (x, y), so a width of 40
        ' and a height of 20 give an ellipse twice as wide as it is tall.
        Dim graphics As System.Drawing.Graphics = form.CreateGraphics()
        Dim pen As New System.Drawing.Pen(color, penWidth)
        graphics.DrawEllipse(pen, x, y, width, height)
        pen.Dispose()
        graphics.Dispose()
    End Sub

    Public Sub DrawRectangle(ByVal form As System.Windows.Forms.Form, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal color As System.Drawing.Color, ByVal penWidth As Integer)
        ' (x, y) is the top-left corner of the outline, and penWidth sets how thick its edges are.
        Dim graphics As System.Drawing.Graphics = form.CreateGraphics()
        Dim pen As New System.Drawing.Pen(color, penWidth)
        graphics.DrawRectangle(pen, x, y, width, height)
        pen.Dispose()
        graphics.Dispose()
    End Sub

    Public Sub DrawText(ByVal form As System.Windows.Forms.Form, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal color As System.Drawing.Color, ByVal size As Integer)
        Dim graphics As System.Drawing.Graphics = form.CreateGraphics()
        ' The font family comes from a decoded resource string, and size is used as the font's
        ' point size, always bold.
        Dim font As New System.Drawing.Font(Resources.StringDecoder.GetString(1261223846), size, System.Drawing.FontStyle.Bold)
        Dim brush As New System.Drawing.SolidBrush(color)
        ' (x, y) is the top-left corner of the text, drawn with a solid brush of the given color.
        graphics.DrawString(text, font, brush, x, y)
        brush.Dispose()
        font.Dispose()
        graphics.Dispose()
    End Sub

    ''' <summary>
    ''' Returns False if any other project already has this number. The project argument is excluded
    ''' by reference, so a project that keeps its own number is still reported available. Passing
    ''' Nothing checks the number against every project.
    ''' </summary>
    Public Function IsProjectNumberAvailable(ByVal projectNumber As String, ByVal project As B2B6DataProject) As Boolean
        IsProjectNumberAvailable = True
        If (SharedState.myB2B6Data.Projects IsNot Nothing) Then
            For Each otherProject As B2B6DataProject In SharedState.myB2B6Data.Projects
                If otherProject IsNot project Then
                    If otherProject.ProjectNumber = projectNumber Then
                        Return False
                    End If
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Returns the first point whose id matches. If there is none, or the list is Nothing, it
    ''' returns a new empty point instead of Nothing, so callers never get a null back.
    ''' </summary>
    Public Function FindHeightReferencePoint(ByVal referencePointId As Integer, ByVal data As B2B6Data) As B2B6DataHeightReferencePoint
        FindHeightReferencePoint = New B2B6DataHeightReferencePoint
        If (data.HeightReferencePoints IsNot Nothing) Then
            For Each point As B2B6DataHeightReferencePoint In data.HeightReferencePoints
                If point.ReferencePointId = referencePointId Then
                    Return point
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Deletes a height reference point only after three checks in order: the level-list label
    ''' test, the IsRecordLocked test and the checksum comparison. Any one of them can stop the
    ''' deletion.
    ''' </summary>
    Public Sub PurgeHeightReferencePoint(ByVal referencePointId As Integer, ByVal data As B2B6Data)
        ' Goes on only when the label from BuildLevelListLabel equals this decoded value exactly.
        If BuildLevelListLabel(referencePointId) <> Resources.StringDecoder2.Decode(1261222983) Then
            Return
        End If
        Dim referencePointOriginal As B2B6DataHeightReferencePoint = FindHeightReferencePoint(referencePointId, data)
        ' The creation date string goes through ParseDateSafe first. If IsRecordLocked returns True
        ' for that date and the first sampletaker, the point is kept.
        If IsRecordLocked(ParseDateSafe(referencePointOriginal.IdCreationDate), referencePointOriginal.Sampletaker1) Then
            Return
        End If
        ' The copy carries only the id, the creation date and the sampletaker fields. Every other
        ' field stays at the default of a new object.
        Dim referencePoint As New B2B6DataHeightReferencePoint
        referencePoint.ReferencePointId = referencePointOriginal.ReferencePointId
        referencePoint.IdCreationDate = referencePointOriginal.IdCreationDate
        referencePoint.Sampletaker1 = referencePointOriginal.Sampletaker1
        referencePoint.CompanySampletaker1 = referencePointOriginal.CompanySampletaker1
        referencePoint.CertificatesSampletaker1 = referencePointOriginal.CertificatesSampletaker1
        referencePoint.Sampletaker2 = referencePointOriginal.Sampletaker2
        referencePoint.CompanySampletaker2 = referencePointOriginal.CompanySampletaker2
        referencePoint.CertificatesSampletaker2 = referencePointOriginal.CertificatesSampletaker2
        ' The copy's name is a decoded prefix followed by the id, so for id 7 it is that prefix
        ' followed by "7".
        referencePoint.ReferencePointName = StringDecoder2.DecodeString(490695316) & referencePointOriginal.ReferencePointId
        ' If CompareXmlChecksums reports a match between the rebuilt copy and the stored point,
        ' nothing is deleted. Deletion happens only when the two differ.
        If CompareXmlChecksums(Of B2B6DataHeightReferencePoint)(referencePoint, referencePointOriginal) Then
            Return
        End If
        ' The stored instance is passed, not the copy, with False as the second argument.
        SharedState.myB2B6Data.DeleteHeightReferencePoint(referencePointOriginal, False)
    End Sub

    ''' <summary>
    ''' Collects every level list in every project that refers to the given reference point id, in
    ''' project order and then list order.
    ''' </summary>
    Public Function BuildLevelListLabel(ByVal referencePointId As Integer) As String
        ' This assignment does not reach the caller, because the function ends with Return
        ' levelListLabels.
        BuildLevelListLabel = StringDecoder2.DecodeString(490695055)
        Dim levelListLabels As String
        levelListLabels = StringDecoder3.DecodeString(490695052)

        If (SharedState.myB2B6Data.Projects IsNot Nothing) Then
            For Each project As B2B6DataProject In SharedState.myB2B6Data.Projects
                If (project.LevelLists Is Nothing) = False Then

                    For Each item As B2B6DataProjectLevelList In project.LevelLists
                        ' HeightReferencePointID is converted with CInt before it is compared with
                        ' the id.
                        If CInt(item.HeightReferencePointID) = referencePointId Then
                            ' Each match appends the project number, a separator, the list ID, a
                            ' second separator, the list name and a closing string. Two matching
                            ' lists therefore give two such segments one after the other, after
                            ' the starting text.
                            levelListLabels &= project.ProjectNumber & _
                                        Resources.StringDecoder2.Decode(1261221961) & _
                                        item.ID & _
                                        StringDecoder.Decode(490694748) & _
                                        item.LevelListName & _
                                        Resources.CharTable.Decrypt(1261223031)
                        End If
                    Next
                End If
            Next

        End If
        Return levelListLabels

    End Function

    ''' <summary>
    ''' Returns False when another point already uses the name. The point passed in is excluded by
    ''' reference, so renaming a point to its current name is accepted.
    ''' </summary>
    Public Function IsReferencePointNameUnique(ByVal name As String, ByVal referencePoint As B2B6DataHeightReferencePoint, ByVal data As B2B6Data) As Boolean
        IsReferencePointNameUnique = True

        If (data.HeightReferencePoints IsNot Nothing) Then
            For Each otherPoint As B2B6DataHeightReferencePoint In data.HeightReferencePoints
                If otherPoint IsNot referencePoint Then
                    If otherPoint.ReferencePointName = name Then Return False
                End If
            Next
        End If

        ' Also reached when HeightReferencePoints is Nothing, so a collection with no points
        ' accepts any name.
        Return True

    End Function
End Module
End Namespace

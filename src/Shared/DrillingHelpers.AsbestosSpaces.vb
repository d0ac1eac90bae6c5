Namespace [Shared]
Partial Friend Module DrillingHelpers

    ''' <summary>
    ''' Renumbers every space in collection order starting at 1 and overwrites any IDs already
    ''' there, so three spaces get 1, 2 and 3. A Nothing Spaces collection leaves the inspection
    ''' unchanged, but inspection itself must not be Nothing because its Spaces property is read
    ''' without a check.
    ''' </summary>
    Public Sub AssignSpaceIds(ByVal inspection As EvraNo.B2B6DataProjectSC540AsbestosInspection)
        Dim nextId As Integer = 1
        If Not inspection.Spaces Is Nothing Then
            For Each space As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpace In inspection.Spaces
                space.ID = nextId
                nextId += 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Scans all materials for the largest ID. Because the running maximum starts at 0, an empty or
    ''' Nothing collection, or one holding only zero or negative IDs, yields 0. For IDs 2, 5 and 3
    ''' the result is 5.
    ''' </summary>
    Public Function GetMaxMaterialId(ByVal space As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpace) As Integer
        Dim maxId As Integer = 0
        If Not space.Materials Is Nothing Then
            For Each material As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                If material.ID > maxId Then
                    maxId = material.ID
                End If
            Next
        End If
        Return maxId
    End Function
    ''' <summary>
    ''' Counts by walking the collection with For Each, and a Nothing collection counts as 0.
    ''' </summary>
    Public Function CountSpaces(ByVal inspection As EvraNo.B2B6DataProjectSC540AsbestosInspection) As Integer
        Dim count As Integer = 0
        If Not inspection.Spaces Is Nothing Then
            For Each space As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpace In inspection.Spaces
                count += 1
            Next
        End If
        Return count
    End Function
    Public Function FindMaterialById(ByVal materialId As Integer, ByVal space As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpace) As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
        ' When no ID matches, the caller gets this freshly constructed material rather than
        ' Nothing, so a miss cannot be detected by testing for Nothing. When IDs repeat, the first
        ' match in collection order wins.
        Dim result As New EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
        If Not space.Materials Is Nothing Then
            For Each material As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                If material.ID = materialId Then
                    result = material
                    Exit For
                End If
            Next
        End If
        Return result
    End Function
    Public Function IsMaterialNameFreeInSpace(ByVal materialName As String, ByVal currentMaterial As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial, ByVal space As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpace) As Boolean
        ' Returns True when no other material in the space has the given name and False when one
        ' does. The result starts True and is only ever set to False.
        Dim result As Boolean = True
        If Not space.Materials Is Nothing Then
            For Each material As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                ' The comparison is by reference, so currentMaterial is skipped even if it already
                ' carries the name, which lets an edited material keep its own name. The loop
                ' never exits early.
                If Not material Is currentMaterial Then
                    If material.MaterialName = materialName Then
                        result = False
                    End If
                End If
            Next
        End If
        Return result
    End Function
    ''' <summary>
    ''' Applies the same renumbering as AssignSpaceIds to one space's materials, so their IDs become
    ''' 1 to n in collection order.
    ''' </summary>
    Public Sub AssignMaterialIds(ByVal space As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpace)
        Dim nextId As Integer = 1
        If Not space.Materials Is Nothing Then
            For Each material As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                material.ID = nextId
                nextId += 1
            Next
        End If
    End Sub
    Public Function HasMatchingSpaceDetail(ByVal inspection As EvraNo.B2B6DataProjectSC540AsbestosInspection) As Boolean
        Dim result As Boolean = False
        If Not result Then
            If Not inspection.Spaces Is Nothing Then
                For Each space As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpace In inspection.Spaces
                    If Not space.Materials Is Nothing Then
                        For Each material As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial In space.Materials
                            ' Returns True at the first material, in any space, whose SpaceDetail
                            ' differs from the decoded reference string. The result stays False
                            ' only when every material matches that string or there are no
                            ' materials at all.
                            If material.SpaceDetail <> StringDecryptor.DecodeString(1261222979) Then
                                Return True
                            End If
                        Next
                    End If
                Next
            End If
        End If
        Return result
    End Function
    ''' <summary>
    ''' Runs the same maximum scan as GetMaxMaterialId over one material's barcode samples and
    ''' returns 0 when there are none.
    ''' </summary>
    Public Function GetMaxBarcodeSampleId(ByVal material As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterial) As Integer
        Dim maxId As Integer = 0
        If Not material.BarcodeSamples Is Nothing Then
            For Each sample As EvraNo.B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample In material.BarcodeSamples
                If sample.ID > maxId Then
                    maxId = sample.ID
                End If
            Next
        End If
        Return maxId
    End Function

End Module
End Namespace

Imports System.Math
Namespace [Shared]
Partial Module DrillingHelpers
    ''' <summary>
    ''' Builds one text block for all of the project's drillings and shows it in a scrolling
    ''' frm0Info dialog. The method returns only after the user closes the dialog, because
    ''' ShowDialog blocks until then.
    ''' </summary>
    Public Sub ShowDrillingReport(ByVal project As EvraNo.B2B6DataProject) 'Controle output print SIKB2000 filters etc.
        Dim strData As String = Resources.StringDecoder3.GetString(1261222982)
        strData &= StringDecryptor.DecodeString(1261223923)
        strData &= Resources.StringDecoder2.Decode(1261222927)
        ' When the project has no drillings, the dialog still opens and shows only the three
        ' header pieces.
        If project.SIKB2000Drillings IsNot Nothing Then
            For Each drilling As EvraNo.B2B6DataProjectSIKB2000Drilling In project.SIKB2000Drillings
                ' Each drilling appends one segment: the reordered stamp from
                ' GetOldestCreationStamp, then the drilling name. A depth part is added only when
                ' GetEffectiveDepth is above 0; GetEffectiveDepth is called twice, once to test
                ' and once to print. A gauge-tube part with the highest tube ID from
                ' GetMaxGaugeTubeId is added only when HasGaugeTubes is true. Otherwise a fixed
                ' text is added for each part.
                strData &= StringDecoder2.DecodeString(490695292) & ReorderDateParts(GetOldestCreationStamp(drilling), StringDecoder2.DecodeString(490694675)) & StringDecoder.Decode(490694904) & drilling.DrillingName & If(GetEffectiveDepth(drilling) > 0, StringDecoder3.DecodeString(490694879) & CStr(GetEffectiveDepth(drilling)) & StringDecoder3.DecodeString(490696072), StringDecoder.Decode(490695054)) & If(HasGaugeTubes(drilling), Resources.CharTable.Decrypt(1261221953) & CStr(GetMaxGaugeTubeId(drilling)) & Resources.CharTable.Decrypt(1261223259), Resources.StringDecoder2.Decode(1261222983))
            Next
        End If
        ' The wait cursor is set before the form is created. It is put back to the default only
        ' after ShowDialog returns.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Using frm As New EvraNo.frm0Info
            frm.Text = Resources.CharTable.Decrypt(1261223122)
            frm.strInfoText = strData
            frm.blnAutoscroll = True
            frm.ShowDialog()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Using
    End Sub
    ''' <summary>
    ''' Scans every gauge tube and keeps the largest ID. The running maximum starts at 0, so a
    ''' Nothing or empty array returns 0, and IDs of 0 or below never change the result. For
    ''' example, IDs 3, 7, 5 give 7.
    ''' </summary>
    Public Function GetMaxGaugeTubeId(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer 'Maximaal indeks stijghoogtebuis
        Dim intMaxIndex As Integer = 0
        If drilling.GaugeTubes IsNot Nothing Then
            For iCounter As Integer = 0 To drilling.GaugeTubes.Length - 1
                If drilling.GaugeTubes(iCounter).ID > intMaxIndex Then
                    intMaxIndex = drilling.GaugeTubes(iCounter).ID
                End If
            Next
        End If
        Return intMaxIndex
    End Function
    ''' <summary>
    ''' Works the same way as GetMaxGaugeTubeId, but over BentonietLayers. It returns 0 when the
    ''' array is Nothing or empty or every ID is 0 or below.
    ''' </summary>
    Public Function GetMaxBentonietLayerId(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer 'Maximaal indeks bentoniet laag
        Dim intMaxIndex As Integer = 0
        If drilling.BentonietLayers IsNot Nothing Then
            For iCounter As Integer = 0 To drilling.BentonietLayers.Length - 1
                If drilling.BentonietLayers(iCounter).ID > intMaxIndex Then
                    intMaxIndex = drilling.BentonietLayers(iCounter).ID
                End If
            Next
        End If
        Return intMaxIndex
    End Function
    ''' <summary>
    ''' Works the same way as GetMaxGaugeTubeId, but over FilterShingleLayers. The start value of 0
    ''' is the result when there are no layers.
    ''' </summary>
    Public Function GetMaxFilterShingleLayerId(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer 'Maximaal indeks filter shingle
        Dim intMaxIndex As Integer = 0
        If drilling.FilterShingleLayers IsNot Nothing Then
            For iCounter As Integer = 0 To drilling.FilterShingleLayers.Length - 1
                If drilling.FilterShingleLayers(iCounter).ID > intMaxIndex Then
                    intMaxIndex = drilling.FilterShingleLayers(iCounter).ID
                End If
            Next
        End If
        Return intMaxIndex
    End Function
    ''' <summary>
    ''' Returns the first ground water sample whose ID equals id. If there is no match, it returns a
    ''' newly constructed empty sample, never Nothing. Callers must therefore tell a miss apart by
    ''' the fields of the returned object, not by a Nothing check. A Nothing gaugeTube raises
    ''' NullReferenceException on the first property access.
    ''' </summary>
    Public Function FindGroundWaterSample(ByVal id As Integer, ByVal gaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube) As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
        Dim groundWaterSample As New EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
        If gaugeTube.GroundWaterSamples IsNot Nothing Then
            For iCounter As Integer = 0 To gaugeTube.GroundWaterSamples.Length - 1
                If gaugeTube.GroundWaterSamples(iCounter).ID = id Then
                    groundWaterSample = gaugeTube.GroundWaterSamples(iCounter)
                    ' Exit For keeps the first match, so with duplicate IDs the earlier array
                    ' entry wins.
                    Exit For
                End If
            Next
        End If
        Return groundWaterSample
    End Function
    ''' <summary>
    ''' Takes the highest ground water sample ID on the tube, starting from 0. For example, IDs 2
    ''' and 4 give 4; no samples give 0. Unlike the Count functions below, a Nothing gaugeTube is
    ''' not guarded.
    ''' </summary>
    Public Function GetMaxGroundWaterSampleId(ByVal gaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube) As Integer 'Maximaal indeks grondwaterstand
        Dim intMaxIndex As Integer = 0
        If gaugeTube.GroundWaterSamples IsNot Nothing Then
            For iCounter As Integer = 0 To gaugeTube.GroundWaterSamples.Length - 1
                If gaugeTube.GroundWaterSamples(iCounter).ID > intMaxIndex Then
                    intMaxIndex = gaugeTube.GroundWaterSamples(iCounter).ID
                End If
            Next
        End If
        Return intMaxIndex
    End Function
    ''' <summary>
    ''' Takes the highest barcode sample ID of one ground water sample, or 0 when there are none. A
    ''' Nothing groundWaterSample throws here, while the two Count functions at the end return 0 for
    ''' it.
    ''' </summary>
    Public Function GetMaxBarcodeSampleId(ByVal groundWaterSample As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample) As Integer 'Maximaal indeks barcode
        Dim intMaxIndex As Integer = 0
        If groundWaterSample.BarcodeSamples IsNot Nothing Then
            For iCounter As Integer = 0 To groundWaterSample.BarcodeSamples.Length - 1
                If groundWaterSample.BarcodeSamples(iCounter).ID > intMaxIndex Then
                    intMaxIndex = groundWaterSample.BarcodeSamples(iCounter).ID
                End If
            Next
        End If
        Return intMaxIndex
    End Function
    ''' <summary>
    ''' Finds the first bentonite layer with a matching ID. When nothing matches, the new empty
    ''' layer created above is returned instead of Nothing.
    ''' </summary>
    Public Function FindBentonietLayer(ByVal id As Integer, ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As EvraNo.B2B6DataProjectSIKB2000DrillingBentonietLayer
        Dim bentonietLayer As New EvraNo.B2B6DataProjectSIKB2000DrillingBentonietLayer
        If drilling.BentonietLayers IsNot Nothing Then
            For iCounter As Integer = 0 To drilling.BentonietLayers.Length - 1
                If drilling.BentonietLayers(iCounter).ID = id Then
                    bentonietLayer = drilling.BentonietLayers(iCounter)
                    Exit For
                End If
            Next
        End If
        Return bentonietLayer
    End Function
    ''' <summary>
    ''' Finds the first filter shingle layer with a matching ID. When nothing matches, a fresh
    ''' default instance is returned, so the result is never Nothing.
    ''' </summary>
    Public Function FindFilterShingleLayer(ByVal id As Integer, ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As EvraNo.B2B6DataProjectSIKB2000DrillingFilterShingleLayer
        Dim filterShingleLayer As New EvraNo.B2B6DataProjectSIKB2000DrillingFilterShingleLayer
        If drilling.FilterShingleLayers IsNot Nothing Then
            For iCounter As Integer = 0 To drilling.FilterShingleLayers.Length - 1
                If drilling.FilterShingleLayers(iCounter).ID = id Then
                    filterShingleLayer = drilling.FilterShingleLayers(iCounter)
                    Exit For
                End If
            Next
        End If
        Return filterShingleLayer
    End Function
    ''' <summary>
    ''' Finds the first gauge tube with a matching ID. On a miss it returns a new empty tube.
    ''' ShowDrillingReport and the max and min functions get IDs from the same array.
    ''' </summary>
    Public Function FindGaugeTube(ByVal id As Integer, ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube
        Dim iGaugeTube As New EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube
        If drilling.GaugeTubes IsNot Nothing Then
            For iCounter As Integer = 0 To drilling.GaugeTubes.Length - 1
                If drilling.GaugeTubes(iCounter).ID = id Then
                    iGaugeTube = drilling.GaugeTubes(iCounter)
                    Exit For
                End If
            Next
        End If
        Return iGaugeTube
    End Function
    ''' <summary>
    ''' Counts the entries by enumeration, so the result equals GaugeTubes.Length, or 0 when the
    ''' array is Nothing.
    ''' </summary>
    Public Function CountGaugeTubes(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer 'Aantal stijghoogtebuizen
        Dim intCount As Integer = 0
        If drilling.GaugeTubes IsNot Nothing Then
            For Each iGaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube In drilling.GaugeTubes
                intCount += 1
            Next
        End If
        Return intCount
    End Function
    ''' <summary>
    ''' Returns the number of drilling levels, with 0 for a Nothing array. Levels are counted
    ''' whether or not they hold a test trench.
    ''' </summary>
    Public Function CountDrillingLevels(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer 'Aantal boorpunten
        Dim intCount As Integer = 0
        If drilling.DrillingLevels IsNot Nothing Then
            For Each iDrillingLevel As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel In drilling.DrillingLevels
                intCount += 1
            Next
        End If
        Return intCount
    End Function
    ''' <summary>
    ''' Counts only the levels whose TestTrench is set. For example, 4 levels of which 1 has a
    ''' trench give 1.
    ''' </summary>
    Public Function CountTestTrenchLevels(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer 'Aantal proefgaten
        Dim intCount As Integer = 0
        If drilling.DrillingLevels IsNot Nothing Then
            For Each iDrillingLevel As EvraNo.B2B6DataProjectSIKB2000DrillingDrillingLevel In drilling.DrillingLevels
                If iDrillingLevel.TestTrench IsNot Nothing Then
                    intCount += 1
                End If
            Next
        End If
        Return intCount
    End Function
    ''' <summary>
    ''' Returns the smallest gauge tube ID. A Nothing array gives 0. An empty but non-Nothing array
    ''' leaves the start value 9999 in place.
    ''' </summary>
    Public Function GetMinGaugeTubeId(ByVal drilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As Integer 'Minimaal indeks stijghoogtebuis
        ' The start value 9999 makes any ID of 9999 or more invisible to the minimum.
        Dim intMinIndex As Integer = 9999
        If drilling.GaugeTubes IsNot Nothing Then
            For Each iGaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube In drilling.GaugeTubes
                If iGaugeTube.ID < intMinIndex Then intMinIndex = iGaugeTube.ID
            Next
        Else
            intMinIndex = 0
        End If
        Return intMinIndex
    End Function
    ''' <summary>
    ''' Tests whether range 2 (start2 to end2) overlaps range 1 (start1 to end1). Each If can only
    ''' set the result to True, so any one matching rule is enough. Ranges that only touch at an
    ''' edge do not count: 1 to 5 against 5 to 8 gives False.
    ''' </summary>
    Public Function RangesOverlap(ByVal start1 As Double, ByVal end1 As Double, ByVal start2 As Double, ByVal end2 As Double) As Boolean
        Dim blnResult As Boolean = False
        ' This rule covers range 2 starting strictly inside range 1. For example, 1 to 5 against 3
        ' to 8 is True because 3 lies between 1 and 5.
        If start2 > start1 And start2 < end1 Then
            blnResult = True
        End If
        If end2 > start1 And end2 < end1 Then
            blnResult = True
        End If
        If end2 = end1 And start2 < start2 Then
            blnResult = True
        End If
        If start2 = start1 And end2 > end1 Then
            blnResult = True
        End If
        ' This rule covers range 2 covering all of range 1. Identical ranges, such as 2 to 4
        ' against 2 to 4, land here and give True.
        If start2 <= start1 And end2 >= end1 Then
            blnResult = True
        End If
        Return blnResult
    End Function
    ''' <summary>
    ''' Returns True only when range 2 lies fully within range 1, with both ends inclusive. For
    ''' example, 2 to 4 inside 1 to 5 is True, 1 to 5 inside 1 to 5 is True, and 0 to 4 inside 1 to
    ''' 5 is False.
    ''' </summary>
    Public Function RangeContains(ByVal start1 As Double, ByVal end1 As Double, ByVal start2 As Double, ByVal end2 As Double) As Boolean
        Dim blnResult As Boolean = False
        If start2 >= start1 And end2 <= end1 Then
            blnResult = True
        End If
        Return blnResult
    End Function
    ''' <summary>
    ''' Counts barcode samples whose TransportedToLab differs from one decoded marker value. A
    ''' Nothing sample or a Nothing BarcodeSamples array gives 0.
    ''' </summary>
    Public Function CountTransportedBarcodeSamples(ByVal groundWaterSample As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample) As Integer
        Dim intCount As Integer = 0
        If groundWaterSample IsNot Nothing Then
            If groundWaterSample.BarcodeSamples IsNot Nothing Then
                For Each iGWS As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In groundWaterSample.BarcodeSamples
                    ' The marker is decoded again for every barcode sample in the loop. Any other
                    ' value, including Nothing, is counted.
                    If iGWS.TransportedToLab <> StringDecryptor.DecodeString(1261222979) Then intCount += 1
                Next
            End If
        End If
        Return intCount
    End Function
    ''' <summary>
    ''' Counts barcode samples whose TransportedToLab equals a decoded marker value. A Nothing
    ''' sample or a Nothing array returns 0.
    ''' </summary>
    Public Function CountNotTransportedBarcodeSamples(ByVal groundWaterSample As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample) As Integer
        Dim intCount As Integer = 0
        If groundWaterSample IsNot Nothing Then
            If groundWaterSample.BarcodeSamples IsNot Nothing Then
                For Each iGWS As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample In groundWaterSample.BarcodeSamples
                    ' This marker comes from a different decoder call than the one in
                    ' CountTransportedBarcodeSamples. The two counts add up to the total only when
                    ' both calls return the same string.
                    If iGWS.TransportedToLab = Resources.StringDecoder3.GetString(1261222982) Then intCount += 1
                Next
            End If
        End If
        Return intCount
    End Function
End Module
End Namespace

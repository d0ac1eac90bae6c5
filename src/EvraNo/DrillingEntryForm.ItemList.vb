Imports [Shared]

Namespace EvraNo
    Partial Public Class DrillingEntryForm
        Inherits Form

        ''' <summary>
        ''' Works in two passes. First it builds one string key per element: the length tags of top
        ''' and bottom depth, then a type marker, then the element ID where there is one. It sorts
        ''' those keys as plain strings, so the display order comes only from what BuildLengthTag
        ''' puts at the front of each key. Then it splits each sorted key and uses the type and ID
        ''' to look the element up again and add its display lines.
        ''' </summary>
        Private Sub PopulateItems()
            ItemsListBox.Items.Clear()
            ' Starts as an empty array with UBound -1; every element grows it by one slot with
            ' ReDim Preserve. If nothing qualifies, the sort and the display loop both do nothing
            ' and the list stays empty.
            Dim layer(-1) As String

            ' The casing is only listed when both its top and bottom depth differ from the
            ' compared resource strings; if either one matches, the casing is skipped.
            If Not curDrilling.DepthCasingTop = StringDecoder2.DecodeString(490695055) And Not curDrilling.DepthCasingBottom = Global.Resources.CharTable.Decrypt(1261222980) Then
                If UBound(layer) = -1 Then
                    ReDim layer(0)
                Else
                    ReDim Preserve layer(UBound(layer) + 1)
                End If
                ' The casing key carries no ID, because its display line later reads the depths
                ' straight from curDrilling and never reads the key's ID field.
                layer(UBound(layer)) = DrillingHelpers.BuildLengthTag(curDrilling.DepthCasingTop) & DrillingHelpers.BuildLengthTag(curDrilling.DepthCasingBottom) & Global.Resources.StringDecoder2.Decode(1261223277)
            End If
            If Not curDrilling.FilterShingleLayers Is Nothing Then
                For Each curFilterShingleLayer As B2B6DataProjectSIKB2000DrillingFilterShingleLayer In curDrilling.FilterShingleLayers
                    If UBound(layer) = -1 Then
                        ReDim layer(0)
                    Else
                        ReDim Preserve layer(UBound(layer) + 1)
                    End If
                    ' The ID is appended so the display pass can find this layer again with
                    ' FindFilterShingleLayer after sorting.
                    layer(UBound(layer)) = DrillingHelpers.BuildLengthTag(curFilterShingleLayer.DepthTop) & DrillingHelpers.BuildLengthTag(curFilterShingleLayer.DepthBottom) & Global.Resources.StringDecoder2.Decode(1261223276) & curFilterShingleLayer.ID
                Next
            End If
            If Not curDrilling.BentonietLayers Is Nothing Then
                For Each curBentonietLayer As B2B6DataProjectSIKB2000DrillingBentonietLayer In curDrilling.BentonietLayers
                    If UBound(layer) = -1 Then
                        ReDim layer(0)
                    Else
                        ReDim Preserve layer(UBound(layer) + 1)
                    End If
                    ' Same key layout as the filter layers but with its own type marker, so the
                    ' display pass can tell the two layer kinds apart.
                    layer(UBound(layer)) = DrillingHelpers.BuildLengthTag(curBentonietLayer.DepthTop) & DrillingHelpers.BuildLengthTag(curBentonietLayer.DepthBottom) & StringDecoder.Decode(490694832) & curBentonietLayer.ID
                Next
            End If
            If Not curDrilling.GaugeTubes Is Nothing Then
                For Each curGaugeTubeEntry As B2B6DataProjectSIKB2000DrillingGaugeTube In curDrilling.GaugeTubes
                    If UBound(layer) = -1 Then
                        ReDim layer(0)
                    Else
                        ReDim Preserve layer(UBound(layer) + 1)
                    End If
                    ' Gauge tubes are placed by their filter section depths, not by the tube's
                    ' overall length.
                    layer(UBound(layer)) = DrillingHelpers.BuildLengthTag(curGaugeTubeEntry.DepthFilterTop) & DrillingHelpers.BuildLengthTag(curGaugeTubeEntry.DepthFilterBottom) & StringDecryptor.DecodeString(1261223279) & curGaugeTubeEntry.ID
                Next
            End If
            If Not curDrilling.DepthGroundWaterLevel = Global.Resources.StringDecoder.GetString(1261222976) Then
                If UBound(layer) = -1 Then
                    ReDim layer(0)
                Else
                    ReDim Preserve layer(UBound(layer) + 1)
                End If
                ' The groundwater level is one depth, so the same tag is used as both top and
                ' bottom. Both come from ExtractIdentifier applied to DepthGroundWaterLevel.
                layer(UBound(layer)) = DrillingHelpers.BuildLengthTag(DrillingHelpers.ExtractIdentifier(curDrilling.DepthGroundWaterLevel)) & DrillingHelpers.BuildLengthTag(DrillingHelpers.ExtractIdentifier(curDrilling.DepthGroundWaterLevel)) & StringDecoder2.DecodeString(490694814)
            End If

            ' reihenfolge sortieren..
            Array.Sort(layer)

            ' After the split, index 1 holds the type marker and index 2 the element ID, as the
            ' keys were built above; the casing and groundwater branches only read index 1.
            Dim id() As String
            ' Declared outside the loop, so it keeps the last gauge tube found while later keys
            ' are handled.
            Dim curGaugeTube As B2B6DataProjectSIKB2000DrillingGaugeTube
            For i As Integer = 0 To UBound(layer)
                ' zunächst die typ-id raussuchen:
                id = DrillingHelpers.SplitByDelimiter(layer(i), StringDecryptor.DecodeString(1261223278))
                If id(1) = StringDecryptor.DecodeString(1261223273) Then
                    ItemsListBox.Items.Add(Global.Resources.StringDecoder2.Decode(1261223279) & curDrilling.DepthCasingTop & StringDecoder.Decode(490694987) & curDrilling.DepthCasingBottom & StringDecryptor.DecodeString(1261223272))
                End If
                If id(1) = Global.Resources.StringDecoder3.GetString(1261223275) Then ' filter-shingle
                    ' The ID is converted with CInt here, while the gauge tube branch uses
                    ' ParseIntegerSafe for the same field.
                    Dim curFilter As B2B6DataProjectSIKB2000DrillingFilterShingleLayer = DrillingHelpers.FindFilterShingleLayer(CInt(id(2)), curDrilling)
                    ItemsListBox.Items.Add(curFilter.ID & Global.Resources.StringDecoder2.Decode(1261223278) & curFilter.DepthTop & Global.Resources.StringDecoder.GetString(1261223295) & curFilter.DepthBottom & StringDecryptor.DecodeString(1261223275))
                End If
                If id(1) = Global.Resources.StringDecoder3.GetString(1261223082) Then 'benton layer
                    Dim curBentonietLayer As B2B6DataProjectSIKB2000DrillingBentonietLayer = DrillingHelpers.FindBentonietLayer(CInt(id(2)), curDrilling)
                    ItemsListBox.Items.Add(curBentonietLayer.ID & Global.Resources.StringDecoder2.Decode(1261223278) & curBentonietLayer.DepthTop & Global.Resources.StringDecoder.GetString(1261223295) & curBentonietLayer.DepthBottom & StringDecryptor.DecodeString(1261223274))
                End If
                If id(1) = Global.Resources.StringDecoder3.GetString(1261223274) Then 'gauge tube
                    ' After this header line, each gauge tube adds its top height, its matching
                    ' reference points and its samples, so these lines follow the tube they belong
                    ' to.
                    curGaugeTube = DrillingHelpers.FindGaugeTube(DrillingHelpers.ParseIntegerSafe(id(2)), curDrilling)
                    ItemsListBox.Items.Add(curGaugeTube.ID & StringDecoder2.DecodeString(490694949) & curGaugeTube.DepthFilterTop & StringDecoder3.DecodeString(490694915) & curGaugeTube.DepthFilterBottom & Global.Resources.CharTable.Decrypt(1261223263))
                    ' The tube-top height line is only added when the value differs from the
                    ' compared resource string.
                    If Not curGaugeTube.GaugeTubeTopRelatedToSurfaceLevel = StringDecoder.Decode(490695054) Then
                        ItemsListBox.Items.Add(StringDecoder2.DecodeString(490694809) & curGaugeTube.GaugeTubeTopRelatedToSurfaceLevel & Global.Resources.CharTable.Decrypt(1261223262))
                    End If

                    ' Every level list of the project is searched. A reference point is added once
                    ' for each measuring that matches both this drilling and this tube. So a list
                    ' with several such measurings shows its point several times.
                    If Not curProject.LevelLists Is Nothing Then
                        For Each curLevelList As B2B6DataProjectLevelList In curProject.LevelLists
                            If Not curLevelList.IndividualMeasurings Is Nothing Then
                                For Each curIndividualMeasuring As B2B6DataProjectLevelListIndividualMeasuring In curLevelList.IndividualMeasurings
                                    ' The IDs are stored as strings, so the drilling ID is turned
                                    ' into text with CStr before the compare. The first check
                                    ' drops measurings whose ID equals the resource string.
                                    If Not curIndividualMeasuring.SIKB2000DrillingID = Global.Resources.StringDecoder.GetString(1261222976) And curIndividualMeasuring.SIKB2000DrillingID = CStr(curDrilling.ID) Then
                                        If Not curIndividualMeasuring.SIKB2000DrillingGaugeTubeID = StringDecryptor.DecodeString(1261222979) And curIndividualMeasuring.SIKB2000DrillingGaugeTubeID = CStr(curGaugeTube.ID) Then
                                            ' erstmal die höhenreferenzpunkte der mpegs raussuchen..
                                            Dim curRefPoint As B2B6DataHeightReferencePoint = DrillingHelpers.FindHeightReferencePoint(DrillingHelpers.ParseIntegerSafe(curLevelList.HeightReferencePointID), SharedState.myB2B6Data)
                                            ' The point is found by the level list's
                                            ' HeightReferencePointID in SharedState.myB2B6Data,
                                            ' not by any field of the measuring.
                                            ItemsListBox.Items.Add(Global.Resources.StringDecoder3.GetString(1261223285) & curRefPoint.ReferencePointId & Global.Resources.StringDecoder2.Decode(1261223278) & curRefPoint.ReferencePointName & Global.Resources.StringDecoder.GetString(1261223289) & curRefPoint.ReferenceSurface & StringDecryptor.DecodeString(1261223285))
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    End If

                    If Not curGaugeTube.GroundWaterSamples Is Nothing Then
                        For Each curSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample In curGaugeTube.GroundWaterSamples
                            ' The barcode count shown is the sum of transported and not
                            ' transported samples. For example, 2 and 1 give 3.
                            Dim transportedCount As Integer = DrillingHelpers.CountTransportedBarcodeSamples(curSample)
                            Dim notTransportedCount As Integer = DrillingHelpers.CountNotTransportedBarcodeSamples(curSample)
                            Dim totalCount As Integer = transportedCount + notTransportedCount
                            ' The date is parsed again for each part. Day, month and hour are not
                            ' padded, so day 3 shows as 3. Mid(year, 3, 2) keeps the last two
                            ' digits, so 2024 gives 24. Minutes of one digit, such as 7, get an
                            ' extra string put in front.
                            ItemsListBox.Items.Add(StringDecryptor.DecodeString(1261223284) & curSample.ID & Global.Resources.CharTable.Decrypt(1261223257) &
                                DrillingHelpers.ParseDateSafe(curSample.IdCreationDate).Day & Global.Resources.StringDecoder2.Decode(1261223273) &
                                DrillingHelpers.ParseDateSafe(curSample.IdCreationDate).Month & StringDecoder3.DecodeString(490694806) &
                                Mid(CStr(DrillingHelpers.ParseDateSafe(curSample.IdCreationDate).Year), 3, 2) & StringDecoder3.DecodeString(490695132) &
                                DrillingHelpers.ParseDateSafe(curSample.IdCreationDate).Hour & StringDecryptor.DecodeString(1261223264) &
                                If(Len(CStr(DrillingHelpers.ParseDateSafe(curSample.IdCreationDate).Minute)) = 1, Global.Resources.StringDecoder3.GetString(1261222996) & DrillingHelpers.ParseDateSafe(curSample.IdCreationDate).Minute, CStr(DrillingHelpers.ParseDateSafe(curSample.IdCreationDate).Minute)) &
                                Global.Resources.CharTable.Decrypt(1261223256) & totalCount & Global.Resources.CharTable.Decrypt(1261223259))
                        Next
                    End If
                End If
                ' This line shows DepthGroundWaterLevel as stored, not the ExtractIdentifier value
                ' that was used in the sort key.
                If id(1) = StringDecoder2.DecodeString(490694808) Then 'gwm
                    ItemsListBox.Items.Add(StringDecryptor.DecodeString(1261223287) & curDrilling.DepthGroundWaterLevel & StringDecryptor.DecodeString(1261223286))
                End If
            Next
        End Sub
    End Class
End Namespace

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    '''  Ermitteln des Datums der ältesten Probe
    ''' </summary>
    Public Function GetOldestCreationStamp(ByVal mydrilling As EvraNo.B2B6DataProjectSIKB2000Drilling) As String

        ' --- Variablendeklaration ---
        Dim oldestDate As DateTime
        ' found records whether any level or groundwater sample supplied a date; only then is
        ' oldestDate returned instead of the drilling's own creation date.
        Dim found As Boolean

        Dim levelIndex As Integer

        Dim tubeIndex As Integer
        Dim sampleIndex As Integer

        ' Sondierungsdatum ermitteln
        found = False
        ' The sentinel lies far in the future, so any parsed creation date earlier than it counts
        ' as found. It is never returned itself, because the found flag decides the result.
        oldestDate = New Date(2199, 12, 31)

        If mydrilling IsNot Nothing Then
            If mydrilling.DrillingLevels IsNot Nothing Then
                ' Schichtenfolge durchsuchen
                For levelIndex = 0 To mydrilling.DrillingLevels.Length - 1
                    ' Sondierungsdatum ermitteln
                    With mydrilling.DrillingLevels(levelIndex)
                        ' Dates are parsed with ParseDateSafe before comparing. On the first pass
                        ' the comparison is against the sentinel.
                        If ParseDateSafe(.IdCreationDate) < oldestDate Then
                            oldestDate = ParseDateSafe(.IdCreationDate)
                            found = True
                            ' The loop stops at the first level whose date precedes the sentinel,
                            ' so that level's date is taken and the remaining levels are not
                            ' compared. For two levels where the second is older, the first
                            ' level's date is kept.
                            Exit For
                        End If
                    End With
                Next
            End If
        End If

        ' Groundwater samples are searched only when no level supplied a date. Here every sample
        ' of every tube is compared without leaving early, so the smallest sample date is kept.
        If Not found AndAlso mydrilling IsNot Nothing Then
            If mydrilling.GaugeTubes IsNot Nothing Then
                ' Zeiger auf die Entnahmestelle
                Dim gaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube

                For tubeIndex = 0 To mydrilling.GaugeTubes.Length - 1
                    gaugeTube = mydrilling.GaugeTubes(tubeIndex)

                    ' Tubes without a sample array are skipped.
                    If gaugeTube.GroundWaterSamples IsNot Nothing Then
                        ' Grundwasserproben der Entnahmestelle durchsuchen
                        For sampleIndex = 0 To gaugeTube.GroundWaterSamples.Length - 1
                            If ParseDateSafe(gaugeTube.GroundWaterSamples(sampleIndex).IdCreationDate) < oldestDate Then
                                ' Sondierungsdatum ermitteln
                                oldestDate = ParseDateSafe(gaugeTube.GroundWaterSamples(sampleIndex).IdCreationDate)
                                found = True
                            End If
                        Next
                    End If
                Next
            End If
        End If

        ' With no level or sample date, the drilling's own creation date is formatted instead
        ' (with no drilling, the empty date), through the same seconds format, so callers always
        ' get the same kind of string.
        If found Then
            Return FormatDateTimeWithSeconds(oldestDate)

        Else
            ' keine Probe entnommen
            Return FormatDateTimeWithSeconds(ParseDateSafe(If(mydrilling Is Nothing, Nothing, mydrilling.IdCreationDate)))
        End If
    End Function

    ''' <summary>
    '''  Entnahmestellen nach Filtertiefe sortieren und neu nummerieren
    ''' </summary>
    Public Sub RebuildGaugeTubes(ByVal mydrilling As EvraNo.B2B6DataProjectSIKB2000Drilling)

        ' --- Variablendeklaration ---
        Dim sortKeys() As String
        Dim gaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube
        Dim keyIndex As Integer
        Dim tubeIndex As Integer

        ' Without a tube array there is nothing to sort, and the drilling stays untouched.
        If mydrilling.GaugeTubes Is Nothing Then Exit Sub

        ' sortieren
        ReDim sortKeys(-1)
        ' Each tube contributes one key: the tags of its filter top and bottom depths, then a
        ' decoded delimiter and the tube ID, so the ID can be recovered after sorting.
        For tubeIndex = 0 To mydrilling.GaugeTubes.Length - 1
            gaugeTube = mydrilling.GaugeTubes(tubeIndex)
            ' ReDim sortKeys(-1) left an empty array with upper bound -1. The first key creates
            ' one slot, and every later key grows the array by one while keeping earlier keys.
            If UBound(sortKeys) = -1 Then
                ReDim sortKeys(0)
            Else
                ReDim Preserve sortKeys(UBound(sortKeys) + 1)
            End If
            sortKeys(UBound(sortKeys)) = BuildLengthTag(gaugeTube.DepthFilterTop) & _
                                         BuildLengthTag(gaugeTube.DepthFilterBottom) & _
                                         StringDecoder3.DecodeString(490694824) & _
                                         gaugeTube.ID
        Next

        ' Keys sort as strings, so tubes line up by the top-depth tag, ties by the bottom-depth
        ' tag, then by ID text. This follows depth order only as far as BuildLengthTag's tags
        ' compare that way as strings.
        Array.Sort(sortKeys)

        Dim keyParts() As String
        Dim sortedDrilling As New EvraNo.B2B6DataProjectSIKB2000Drilling

        For keyIndex = 0 To UBound(sortKeys)
            ' Each sorted key is split by a decoded delimiter. The part at index 1 is parsed as
            ' the tube's old ID and used to look the tube up in mydrilling.
            keyParts = SplitByDelimiter(sortKeys(keyIndex), Resources.StringDecoder.GetString(1261223246))

            gaugeTube = New EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube
            ' The tube found by its old ID is passed through DeepCloner.CloneAs, and the returned
            ' object receives the new number.
            gaugeTube = DeepCloner.CloneAs(Of EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube)(FindGaugeTube(ParseIntegerSafe(keyParts(1)), mydrilling))
            ' IDs follow sort position starting at 1, whatever IDs the tubes had before. The tube
            ' whose key sorts first gets 1, the third gets 3.
            gaugeTube.ID = keyIndex + 1

            ' Tubes collect in a separate drilling, so mydrilling's array is not rebuilt while the
            ' loop still looks tubes up in it by old ID.
            sortedDrilling.AddGaugeTube(gaugeTube, True)
        Next

        ' sortierte Entnahmestellen eintragen
        If sortedDrilling.GaugeTubes IsNot Nothing Then
            ' The drilling's array is swapped only when sortedDrilling holds one; otherwise the
            ' original array stays in place.
            mydrilling.GaugeTubes = sortedDrilling.GaugeTubes
        End If

    End Sub

    ''' <summary>
    '''  Entnahmestellen neu nummerieren, damit die ID durchgehend ist.
    ''' </summary>
    Public Sub AssignSampleIds(ByVal mydrilling As EvraNo.B2B6DataProjectSIKB2000Drilling)

        ' --- Variablendeklaration ---
        Dim nextId As Integer
        Dim tubeIndex As Integer
        Dim gaugeTubes() As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube
        Dim gaugeTube As EvraNo.B2B6DataProjectSIKB2000DrillingGaugeTube

        If mydrilling.GaugeTubes Is Nothing Then Exit Sub

        ' nextId starts at 0 and is raised before each assignment, so the first tube gets 1.
        nextId = 0

        gaugeTubes = mydrilling.GaugeTubes

        ' Tubes keep their array order and only their IDs change, so tubes with IDs 2, 7 and 9
        ' become 1, 2 and 3. Level measurements that refer to tubes by ID are not touched here.
        For tubeIndex = 0 To gaugeTubes.Length - 1

            gaugeTube = gaugeTubes(tubeIndex)

            nextId = nextId + 1
            gaugeTube.ID = nextId

        Next

    End Sub

    ''' <summary>
    '''  Drillingsdaten in der Positionsliste des Projektes aktualisieren
    ''' </summary>
    Public Sub UnlinkMeasurementsFromGaugeTube(ByVal mydrilling As EvraNo.B2B6DataProjectSIKB2000Drilling _
                           , ByVal idMyGaugeTube As Integer _
                           , ByVal mydataproject As EvraNo.B2B6DataProject)

        ' --- Variablendeklaration ---
        Dim levelList As EvraNo.B2B6DataProjectLevelList
        Dim measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring

        Dim levelListIndex As Integer
        Dim measuringIndex As Integer

        ' Without level lists there is no measurement to unlink.
        If mydataproject.LevelLists Is Nothing Then Exit Sub

        ' Wasserstandsbeobachtungen durchsuchen
        For levelListIndex = 0 To mydataproject.LevelLists.Length - 1
            levelList = mydataproject.LevelLists(levelListIndex)

            ' Lists without measurements are skipped.
            If levelList.IndividualMeasurings IsNot Nothing Then

                ' Einzelmessung suchen
                For measuringIndex = 0 To levelList.IndividualMeasurings.Length - 1
                    measuring = levelList.IndividualMeasurings(measuringIndex)

                    ' A measurement matches when its stored drilling ID and gauge tube ID, both
                    ' converted with CInt, equal the given drilling and tube. Every matching
                    ' measurement in every list is changed, not just the first.
                    If CInt(measuring.SIKB2000DrillingID) = mydrilling.ID And CInt(measuring.SIKB2000DrillingGaugeTubeID) = idMyGaugeTube Then

                        ' Einzelmessung umbenennen und Verknüpfung zur Sondierung lösen
                        measuring.PositionName = Resources.StringDecoder2.Decode(1261221975) & mydrilling.DrillingName & StringDecoder2.DecodeString(490695295) & measuring.SIKB2000DrillingGaugeTubeID
                        ' The new position name was built first, from a decoded prefix, the
                        ' drilling name, a decoded separator and the tube ID. That order matters
                        ' because it reads SIKB2000DrillingGaugeTubeID, which these two lines
                        ' clear. The measurement stays in its list but is linked to no drilling.
                        measuring.SIKB2000DrillingID = Nothing
                        measuring.SIKB2000DrillingGaugeTubeID = Nothing

                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    '''  Sondierungsprofil ermitteln
    ''' </summary>
    Public Function FindProfileById(ByVal idWaterBottomTraverseProfile As Integer _
                            , ByVal mydataproject As EvraNo.B2B6DataProject) As EvraNo.B2B6DataProjectWaterBottomTraverseProfile

        ' --- Variablendeklaration ---
        Dim profile As EvraNo.B2B6DataProjectWaterBottomTraverseProfile
        Dim profileIndex As Integer
        Dim profiles() As EvraNo.B2B6DataProjectWaterBottomTraverseProfile

        ' When no profile matches, or the project has none, a new empty profile is returned rather
        ' than Nothing. Callers cannot test for Nothing to detect a miss.
        profile = New EvraNo.B2B6DataProjectWaterBottomTraverseProfile

        If mydataproject.WaterBottomTraverseProfiles IsNot Nothing Then
            ' Ordner nach Sondierungsprofile suchen
            profiles = mydataproject.WaterBottomTraverseProfiles
            For profileIndex = 0 To profiles.Length - 1
                ' The first profile with the ID wins; later profiles with the same ID are never
                ' returned.
                If profiles(profileIndex).ID = idWaterBottomTraverseProfile Then
                    profile = profiles(profileIndex)
                    Exit For
                End If
            Next
        End If

        Return profile

    End Function

    ''' <summary>
    '''  Namen des Sondierungsprofils ermitteln
    ''' </summary>
    Public Function GetProfileNameById(ByVal idWaterBottomTraverseProfile As Integer _
                            , ByVal mydataproject As EvraNo.B2B6DataProject) As String

        ' --- Variablendeklaration ---
        Dim profileName As String = Resources.StringDecoder3.GetString(1261222982)
        Dim profileIndex As Integer
        Dim profile As EvraNo.B2B6DataProjectWaterBottomTraverseProfile
        Dim profiles() As EvraNo.B2B6DataProjectWaterBottomTraverseProfile

        ' profileName keeps its decoded default unless a profile with the given ID exists, in
        ' which case the first match's name is returned.
        If mydataproject.WaterBottomTraverseProfiles IsNot Nothing Then
            ' Ordner nach Sondierungsprofile suchen
            profiles = mydataproject.WaterBottomTraverseProfiles
            For profileIndex = 0 To profiles.Length - 1
                profile = profiles(profileIndex)

                If profile.ID = idWaterBottomTraverseProfile Then
                    profileName = profile.ProfileName
                    Exit For
                End If
            Next
        End If
        Return profileName

    End Function

    ''' <summary>
    '''  Prüfen, ob der Profilname noch nicht vergeben ist
    ''' </summary>
    Public Function IsProfileNameUnique(ByVal profilename As String _
                         , ByVal mywaterbottomtraverseprofile As EvraNo.B2B6DataProjectWaterBottomTraverseProfile _
                         , ByVal mydataproject As EvraNo.B2B6DataProject) As Boolean

        ' --- Variablendeklaration ---
        Dim profile As EvraNo.B2B6DataProjectWaterBottomTraverseProfile
        Dim profiles() As EvraNo.B2B6DataProjectWaterBottomTraverseProfile
        Dim profileIndex As Integer

        ' The result starts as True, so a project with no profiles, or whose other profiles all
        ' have different names, reports the name as free.
        IsProfileNameUnique = True

        ' Sondierungsprofile suchen
        If mydataproject.WaterBottomTraverseProfiles IsNot Nothing Then
            profiles = mydataproject.WaterBottomTraverseProfiles

            For profileIndex = 0 To profiles.Length - 1
                profile = profiles(profileIndex)
                ' The profile being edited is skipped by reference, so keeping its own current
                ' name is not a clash. A different object with equal content would still be
                ' compared.
                If profile Is mywaterbottomtraverseprofile Then
                    Continue For
                End If
                ' The first other profile with an equal name ends the search with False.
                If profile.ProfileName = profilename Then
                    IsProfileNameUnique = (False)
                    Exit Function
                End If
            Next
        End If

    End Function

    ''' <summary>
    '''  Namen der Wasserstandsbeobachtungen zum Sondierungsprofil ermitteln
    ''' </summary>
    Public Function BuildProfileLevelName(ByVal mywaterbottomtraverseprofile As EvraNo.B2B6DataProjectWaterBottomTraverseProfile _
                          , ByVal mydataproject As EvraNo.B2B6DataProject) As String

        ' --- Variablendeklaration ---
        BuildProfileLevelName = Resources.CharTable.Decrypt(1261222980)

        ' Names of all level lists holding at least one measurement for the profile accumulate
        ' here, in the order the lists appear in the project.
        Dim levelListNames As String = Resources.StringDecoder3.GetString(1261222982)

        Dim levelList As EvraNo.B2B6DataProjectLevelList
        Dim levelListIndex As Integer

        Dim measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring
        Dim measuringIndex As Integer

        ' Without a profile or without level lists, the starting value of levelListNames is
        ' returned unchanged.
        If mywaterbottomtraverseprofile IsNot Nothing Then
            ' Wasserstandsbeobachtung suchen
            If mydataproject.LevelLists IsNot Nothing Then
                For levelListIndex = 0 To mydataproject.LevelLists.Length - 1

                    ' --- Ordner Wasserstandsbeobachtung suchen ---

                    levelList = mydataproject.LevelLists(levelListIndex)

                    If levelList.IndividualMeasurings IsNot Nothing Then
                        ' Einzelmessung für Sondierungsprofil in der Liste suchen
                        For measuringIndex = 0 To levelList.IndividualMeasurings.Length - 1
                            measuring = levelList.IndividualMeasurings(measuringIndex)
                            ' The stored profile ID is converted with CInt before it is compared
                            ' with the profile's ID.
                            If CInt(measuring.WaterBottomTraverseProfileID) = mywaterbottomtraverseprofile.ID Then

                                ' A decoded separator is added before a name whenever
                                ' levelListNames differs from the decoded comparison value.
                                If levelListNames <> Resources.StringDecoder.GetString(1261222976) Then
                                    levelListNames += Resources.StringDecoder3.GetString(1261223022)
                                End If
                                levelListNames += levelList.LevelListName
                                ' Leaving after the first match adds each list's name at most
                                ' once, however many of its measurements reference the profile.
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        End If

        BuildProfileLevelName = levelListNames

    End Function

    ''' <summary>
    '''  Wasserstandsbeobachtung ermitteln
    ''' </summary>
    ''' <remarks>0, dann nicht gefunden</remarks>
    Public Function FindLevelListIdByName(ByVal namLevelList As String _
                                 , ByVal mydataproject As EvraNo.B2B6DataProject) As Integer

        ' --- Variablendeklaration ---
        Dim levelListId As Integer
        Dim levelList As EvraNo.B2B6DataProjectLevelList
        Dim levelListIndex As Integer
        Dim levelLists() As EvraNo.B2B6DataProjectLevelList

        ' 0 signals not found, so a list whose own ID is 0 cannot be told apart from a miss.
        levelListId = 0

        If mydataproject.LevelLists IsNot Nothing Then
            ' Ordner nach Wasserstandsbeobachtung suchen
            levelLists = mydataproject.LevelLists
            For levelListIndex = 0 To levelLists.Length - 1
                levelList = levelLists(levelListIndex)

                ' Ordner Wasserstandsbeobachtung vorhanden?
                If levelList.LevelListName = namLevelList Then
                    ' The first list whose name equals namLevelList supplies the ID; later lists
                    ' with the same name are ignored.
                    levelListId = levelList.ID
                    Exit For
                End If
            Next
        End If

        Return levelListId

    End Function

    ''' <summary>
    '''  Wasserstandsbeobachtung  ermitteln
    ''' </summary>
    ''' <remarks>Nothing bedeutet, daß keine Wasserstandsbeobachtung gefunden wurde</remarks>
    Public Function FindLevelListByMeasurement(ByVal idDrilling As Integer _
                             , ByVal mydataproject As EvraNo.B2B6DataProject) As EvraNo.B2B6DataProjectLevelList

        ' --- Variablendeklaration ---
        Dim levelList As EvraNo.B2B6DataProjectLevelList
        Dim levelListIndex As Integer
        Dim levelLists() As EvraNo.B2B6DataProjectLevelList
        Dim measuringIndex As Integer
        Dim measurings() As EvraNo.B2B6DataProjectLevelListIndividualMeasuring

        If mydataproject.LevelLists IsNot Nothing Then
            ' Ordner nach Wasserstandsbeobachtung suchen

            levelLists = mydataproject.LevelLists
            For levelListIndex = 0 To levelLists.Length - 1

                ' --- Ordner Wasserstandsbeobachtung suchen ---

                levelList = levelLists(levelListIndex)

                If levelList.IndividualMeasurings IsNot Nothing Then
                    measurings = levelList.IndividualMeasurings
                    For measuringIndex = 0 To measurings.Length - 1

                        ' --- Einzelmessung suchen ---

                        With measurings(measuringIndex)
                            ' Both IDs are compared as strings: the drilling ID against
                            ' CStr(idDrilling), and the tube ID against a decoded constant. A
                            ' stored drilling ID "07" therefore does not match idDrilling 7. The
                            ' first list holding a matching measurement is returned at once.
                            If .SIKB2000DrillingID = CStr(idDrilling) And .SIKB2000DrillingGaugeTubeID = StringDecoder.Decode(490695054) Then

                                ' Einzelmessung gefunden, Wasserstandsbeobachtung zurückliefern
                                Return levelList
                            End If
                        End With
                    Next
                End If
            Next
        End If

        ' Einzelmessung nicht gefunden
        Return Nothing

    End Function

    ''' <summary>
    '''  Prüfen, ob der Positionsname in der Wasserstandsbeobachtung noch frei ist
    ''' </summary>
    Public Function HasPositionName(ByVal positionname As String _
                             , ByVal levelList As EvraNo.B2B6DataProjectLevelList) As Boolean

        ' --- Variablendeklaration ---
        Dim measuring As EvraNo.B2B6DataProjectLevelListIndividualMeasuring
        Dim measuringIndex As Integer
        Dim measurings() As EvraNo.B2B6DataProjectLevelListIndividualMeasuring

        ' The function returns True when positionname is still free in the list, and False at the
        ' first measurement carrying it. A list without measurements counts as free.
        HasPositionName = True

        If levelList.IndividualMeasurings IsNot Nothing Then
            measurings = levelList.IndividualMeasurings
            For measuringIndex = 0 To measurings.Length - 1
                measuring = measurings(measuringIndex)

                ' Einzelmessung gefunden?
                If measuring.PositionName = positionname Then
                    HasPositionName = False
                    Exit Function
                End If
            Next
        End If

    End Function

    ''' <summary>
    '''  Wasserstandsbeobachtung für die Sondierung mit eindeutigem Namen anlegen
    ''' </summary>
    ''' <remarks>liefert die ID der neuen Wasserstandsbeobachtung</remarks>
    Public Function EnsureLevelList(ByVal drillingName As String _
                            , ByVal mydataproject As EvraNo.B2B6DataProject) As Integer

        ' --- Variablendeklaration ---
        Dim newLevelListId As Integer
        Dim counter As Integer
        Dim levelListId As Integer
        Dim levelList As EvraNo.B2B6DataProjectLevelList
        Dim suffix As String
        Dim referencePoint As EvraNo.B2B6DataHeightReferencePoint

        ' When SharedState.myB2B6Data has no height reference points, the user sees an information
        ' message. A default point with ID 1 and a decoded name and height is then added before
        ' the level list is built.
        If SharedState.myB2B6Data.HeightReferencePoints Is Nothing Then
            MsgBox(Resources.CharTable.Decrypt(1261221952), MsgBoxStyle.Information, SharedState.strDialogTitle)

            referencePoint = New EvraNo.B2B6DataHeightReferencePoint
            referencePoint = New EvraNo.B2B6DataHeightReferencePoint

            ' Standard-Fixpunkt hinzufügen
            With referencePoint
                .ReferencePointId = 1
                .ReferencePointName = StringDecoder.Decode(490695289)
                .FixedPointHeight = Resources.CharTable.Decrypt(1261223762)
            End With
            ' The point goes into the shared data, so later calls find an array there and skip
            ' this branch.
            SharedState.myB2B6Data.AddHeightReferencePoint(referencePoint, False)
        End If

        newLevelListId = 0
        levelList = New EvraNo.B2B6DataProjectLevelList
        levelListId = 0

        ' nächste freie ID der Wasserstandsbeobachtung ermitteln
        If mydataproject.LevelLists Is Nothing Then
            ' The first level list of a project gets ID 1.
            levelListId = 1
        Else
            ' Otherwise the new ID is one above the value GetMaxLevelListId returns, so a result
            ' of 5 leads to 6.
            levelListId = GetMaxLevelListId(mydataproject) + 1
        End If

        levelList.ID = levelListId
        ' newLevelListId holds the ID that is returned at the end.
        newLevelListId = levelListId

        ' The length check keeps Mid's start position at 1 or above. Mid(drillingName, Len - 1, 2)
        ' reads the last two characters, for a 6-character name characters 5 and 6. When they
        ' equal a decoded marker, they are replaced by the new list ID.
        If Len(drillingName) >= 2 AndAlso Mid(drillingName, Len(drillingName) - 1, 2) = StringDecoder2.DecodeString(490695294) Then
            drillingName = Mid(drillingName, 1, Len(drillingName) - 2) & CStr(levelListId)
        End If

        levelList.LevelListName = drillingName
        ' counter starts at 1 and suffix at its decoded initial value, so the name with that
        ' suffix is tried first.
        counter = 1
        suffix = Resources.CharTable.Decrypt(1261222980)

        ' eindeutigen Namen suchen
        Do While Not IsLevelListNameUnique(drillingName & suffix, levelList, mydataproject)
            ' Each clash raises counter. Since counter is at least 2 here, the suffix always
            ' becomes a decoded prefix followed by the counter, 2, then 3, until
            ' IsLevelListNameUnique accepts the name.
            counter = counter + 1
            suffix = If(counter > 1, Resources.CharTable.Decrypt(1261223870) & counter.ToString(), Resources.StringDecoder2.Decode(1261222983))
        Loop

        ' During the uniqueness search the new list is not yet in the project. It is named, given
        ' a decoded height reference point ID, and only then added.
        levelList.LevelListName = drillingName & suffix
        levelList.HeightReferencePointID = StringDecryptor.DecodeString(1261222995)
        mydataproject.AddLevelList(levelList, False)
        ' The returned ID is the one assigned to levelList, so callers can find the new list by
        ' it.
        Return newLevelListId

    End Function

End Module
End Namespace

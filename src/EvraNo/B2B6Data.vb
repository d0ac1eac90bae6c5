Imports System.Xml.Serialization
Imports [Shared]

Namespace EvraNo
''' <summary>
''' Root of the XML dataset, serialized under the fixed schema namespace. The shared methods move it
''' between memory and disk through three temporary paths: strB2SOrg for plain XML, strB2SEnc for
''' the encrypted form and strB2SDec for the decrypted form. The instance methods keep each item
''' array either holding at least one element or set to Nothing.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8745"), _
 XmlTypeAttribute(Namespace:="http://schemas.example/2009/05/B2B", AnonymousType:=True), _
 XmlRootAttribute(Namespace:="http://schemas.example/2009/05/B2B", IsNullable:=False)> _
Public Class B2B6Data

    ''' <remarks/>
    <XmlArrayItemAttribute("Line", IsNullable:=False)> _
    Public Property Warning() As String()
    ''' <remarks/>
    Public Property Metainformation() As B2B6DataMetainformation
    ''' <remarks />
    Public Property DataRepairCounter As Integer

    ''' <remarks/>
    <XmlArrayItemAttribute("AdditionalLab", IsNullable:=False)> _
    Public Property AdditionalLabs() As String()
    ''' <remarks/>
    Public Property FreeFieldLanguage() As String
    ''' <remarks/>
    <XmlArrayItemAttribute("GPSCalibrationPoint", IsNullable:=False)> _
    Public Property GPSCalibrationPoints() As B2B6DataGPSCalibrationPoint()
    ''' <remarks/>
    <XmlArrayItemAttribute("HeightReferencePoint", IsNullable:=False)> _
    Public Property HeightReferencePoints() As B2B6DataHeightReferencePoint()
    ''' <remarks/>
    <XmlArrayItemAttribute("Project", IsNullable:=False)> _
    Public Property Projects() As B2B6DataProject()


    ''' <summary>
    ''' Datafiles worden versleuteld opgeslagen
    ''' </summary>
    ''' <param name="filename">te openen bestand</param>
    ''' <returns>een B2B6Data object</returns>
    ''' <remarks>
    ''' Eerst wordt een kopie ontsleuteld naar een ander bestand en dat bestand ingelezen.
    ''' Het originele bestand blijft zo dus onaangeroerd
    ''' </remarks>
    Public Shared Function FileLoad(ByVal filename As String) As B2B6Data
        ' Nothing is the result unless decryption succeeds and the XML deserializes. Temporary
        ' files left from an earlier run are cleared first, so no stale plain or encrypted copy is
        ' read.
        FileLoad = Nothing
        B2B6Data.FileDelete(strB2SOrg)
        B2B6Data.FileDelete(strB2SEnc)
        B2B6Data.FileDelete(strB2SDec)

        If System.IO.File.Exists(filename) Then

            ' verwijder oude kopie ; zekerheid
            Cursor.Current = Cursors.WaitCursor
            ' File.Copy without overwrite throws when the target exists, so strB2SEnc must be gone
            ' before the copy.
            If System.IO.File.Exists(strB2SEnc) Then
                System.IO.File.Delete(strB2SEnc)
            End If
            System.IO.File.Copy(filename, strB2SEnc)
            ' The temporary copies are hidden while they exist. FileDelete clears that attribute
            ' before removing them.
            FileSetAttibuteHidden(strB2SEnc)

            ' FileSave builds its Cryptohelper from the same resource key, so a file it encrypts
            ' is read back here with that key.
            Dim CH As New Cryptohelper(My.Resources.Sleutel1)

            ' When OntsleutelBestand returns False, nothing is read and the function returns
            ' Nothing. The temporary copies are still removed below.
            If CH.OntsleutelBestand(strB2SEnc, strB2SDec) Then
                FileSetAttibuteHidden(strB2SDec)
                ' Nu de ontsleutelde data inlezen

                Dim xmlSer As New System.Xml.Serialization.XmlSerializer(GetType(B2B6Data))
                ' The decrypted XML is read with the same serializer type that FileSave writes
                ' with.
                Using xmlStore As System.IO.StreamReader = System.IO.File.OpenText(strB2SDec)
                    Dim myB2B6DataX As B2B6Data = xmlSer.Deserialize(xmlStore)
                    FileLoad = myB2B6DataX
                End Using

            End If
            'ontsleutelde bestand verwijderen
            B2B6Data.FileDelete(strB2SOrg)
            ' The decrypted plain-text copy exists only between decryption and this point, so no
            ' readable copy stays beside the encrypted file.
            B2B6Data.FileDelete(strB2SEnc)
            B2B6Data.FileDelete(strB2SDec)
        Else
            ' A missing file is reported to the user, and the caller receives Nothing, the same
            ' result as a failed decryption.
            FileLoad = Nothing
            MsgBox("Cannot load data file " & filename & My.Resources.strfout7, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, strDialogTitle)
        End If
    End Function


    ''' <summary>
    ''' XML file opslaan op datakaart
    ''' </summary>
    ''' <param name="myBack2B6Data">Te bewaren data</param>
    ''' <param name="filename">Op te slaan bestand</param>
    ''' <remarks> Het originele bestand wordt eerst weggeschreven
    ''' Vervolgens wordt een kopie gemaakt die eventueel versleuteld wordt</remarks>
    Public Shared Function FileSave(ByVal myBack2B6Data As B2B6Data, ByVal filename As String) As Boolean
        ' Beveiliging: te bewaren pad moet bestaan
        Dim _path As String = GetParentPath(filename)
        ' Accepts the parent path as returned, or with its first and last characters stripped, so
        ' "\Storage Card\" is also tried as "Storage Card". Both tests run because Or does not
        ' short-circuit. When neither path exists, nothing is written and False is returned.
        If Not (System.IO.Directory.Exists(_path) Or System.IO.Directory.Exists(Mid(_path, 2, Len(_path) - 2))) Then
            MsgBox(My.Resources.strfout8 & _path & My.Resources.strfout9, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, strDialogTitle)
            Return False
        End If

        ' Normal attributes let an existing target be deleted and replaced below even when it is
        ' hidden or read-only.
        B2B6Data.FileSetAttibutesNormal(filename)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        InitializeWarnings()

        Dim myB2B6DataProject As New B2B6DataProject
        DeepCloner.CloneRecursive(myBack2B6Data)
        ' Finds the highest project ID in myB2B6Data. The loop then picks the project with that
        ' ID, and when several share it, the last one in the array wins.
        If myB2B6Data.Projects IsNot Nothing Then
            Dim myMaxIDProjectAlwaysExist = (From cp In myB2B6Data.Projects Select cp.ID).Max
            For Each Proj As B2B6DataProject In myB2B6Data.Projects
                If Proj.ID = myMaxIDProjectAlwaysExist Then
                    myB2B6DataProject = Proj
                End If

            Next
        End If

        ' A bare project carrying only the ID and IdCreationDate of the selected project is
        ' compared by checksum with the full project. If they match, that empty project is removed
        ' from myB2B6Data without marking data as changed.
        Dim myB2B6DataProjectVreemd As New B2B6DataProject
        myB2B6DataProjectVreemd.ID = myB2B6DataProject.ID
        myB2B6DataProjectVreemd.IdCreationDate = myB2B6DataProject.IdCreationDate
        If myB2B6Data.Projects IsNot Nothing AndAlso Not CompareXmlChecksums(myB2B6DataProjectVreemd, myB2B6DataProject) Then
            myB2B6Data.DeleteProject(myB2B6DataProject, False)

        End If

        ' Makes sure the dataset has a Metainformation object and stamps both version strings into
        ' it before serialization, so every saved file records them. An existing object is updated
        ' in place.
        Dim myBack As New B2B6DataMetainformation
        If myBack2B6Data.Metainformation Is Nothing Then
            myBack2B6Data.Metainformation = myBack
        Else
            myBack = myBack2B6Data.Metainformation
        End If
        myBack.VersionB2B6SmartXMLFile = My.Resources.bjssFlexID5
        myBack.VersionEvraNoApplication = My.Resources.strVersionAssy

        ' Verwijder de oude bestanden
        B2B6Data.FileDelete(strB2SOrg)
        B2B6Data.FileDelete(strB2SEnc)
        B2B6Data.FileDelete(strB2SDec)

        ' Bewaar een origineel tekstbetand zonder versleuteling
        Dim xmlSer As New System.Xml.Serialization.XmlSerializer(GetType(B2B6Data))
        ' The plain XML is written first because both branches below, encrypted and unencrypted,
        ' take strB2SOrg as their input.
        Using xmlStore As System.IO.StreamWriter = System.IO.File.CreateText(strB2SOrg)
            xmlSer.Serialize(xmlStore, myBack2B6Data)
        End Using
        FileSetAttibuteHidden(strB2SOrg)

        ' zet de originele tekst om in een enc-file
        If System.IO.File.Exists(strB2SEnc) Then
            System.IO.File.Delete(strB2SEnc)
        End If
        Dim CH As New Cryptohelper(My.Resources.Sleutel1)
        ' Tijdens testen kan de versleuteling er uitgesloten worden
        If bnlEncryption Then
            CH.VersleutelBestand(strB2SOrg, strB2SEnc)
        Else
            System.IO.File.Copy(strB2SOrg, strB2SEnc)
        End If

        FileSetAttibuteHidden(strB2SEnc)

        ' tijdelijke files verwijderen
        B2B6Data.FileDelete(strB2SOrg)
        ' strB2SEnc is kept until it has been copied to the target, while the plain XML is removed
        ' before that copy.
        B2B6Data.FileDelete(strB2SDec)

        ' zet de enc-file naar het gewenste .xml file
        If System.IO.File.Exists(filename) Then System.IO.File.Delete(filename)
        ' The new content is complete in the temporary file before the target is replaced with it.
        System.IO.File.Copy(strB2SEnc, filename)

        ' verwijder de oude bestanden
        B2B6Data.FileDelete(strB2SOrg)
        B2B6Data.FileDelete(strB2SEnc)
        B2B6Data.FileDelete(strB2SDec)

        ' When the saved dataset has no projects, the bare project built above is added to
        ' myB2B6Data without marking data as changed.
        If myBack2B6Data.Projects Is Nothing Then
            myB2B6Data.AddProject(myB2B6DataProjectVreemd, False)
        End If

        ClearRecoveryData()

        ' Clears attributes on the target again, so it does not stay hidden or read-only after
        ' being copied from the hidden temporary file.
        B2B6Data.FileSetAttibutesNormal(filename)
        Return True

    End Function
    ''' <summary>
    ''' De geladen data eerst opslaan op PPC
    ''' </summary>
    ''' <param name="myBack2B6Data">De huidige dataset</param>
    ''' <param name="filename">De recovery file waarin de dataset bewaard moet worden</param>
    ''' <returns>False bij succesvol opschrijven</returns>
    ''' <remarks>blnDataChangedforRecovery wordt na het wegschrijven op False gezet.
    ''' Hidden of read-only bestanden zijn niet te overschrijven; daarom eerst de attributen normaal zetten.
    ''' </remarks>
    Public Shared Function FileRecoverySave(ByVal myBack2B6Data As B2B6Data, ByVal filename As String) As Boolean
        ' Writes plain, unencrypted XML straight to filename, with no temporary files and no
        ' encryption, unlike FileSave.
        InitializeWarnings()

        B2B6Data.FileSetAttibutesNormal(filename)

        Dim xmlSer As New System.Xml.Serialization.XmlSerializer(GetType(B2B6Data))
        ' CreateText truncates an existing file, so the recovery copy holds only the latest
        ' dataset.
        Using xmlStore As System.IO.StreamWriter = System.IO.File.CreateText(filename)
            xmlSer.Serialize(xmlStore, myBack2B6Data)
        End Using

        ' Cleared only after Serialize returns. If serialization throws, the flag stays set and
        ' the data still counts as changed for recovery.
        blnDataChangedforRecovery = False
        Debug.WriteLine(My.Resources.strmsg13 & filename & My.Resources.strmsg14)
    End Function

    ''' <summary>
    ''' Deletes a file if present, and a missing file is not an error. Attributes are cleared first
    ''' because File.Delete fails on read-only files. Any exception is shown as a message and
    ''' swallowed, so callers continue their sequence of deletes.
    ''' </summary>
    Public Shared Function FileDelete(ByVal filename As String) As Boolean
        Try
            B2B6Data.FileSetAttibutesNormal(filename)
            If System.IO.File.Exists(filename) Then
                System.IO.File.Delete(filename)
            End If
        Catch ex As Exception
            MsgBox(My.Resources.strfout10)
        End Try
    End Function

    ''' <summary>
    ''' Moves oldFilename to newFilename and first removes an existing target, because File.Move
    ''' throws when the destination exists. A missing source, and any other error during the move,
    ''' is ignored without a message, so the caller cannot tell whether the rename happened.
    ''' </summary>
    Public Shared Function FileRename(ByVal oldFilename As String, ByVal newFilename As String) As Boolean
        B2B6Data.FileSetAttibutesNormal(oldFilename)
        B2B6Data.FileSetAttibutesNormal(newFilename)
        If System.IO.File.Exists(newFilename) Then
            B2B6Data.FileDelete(newFilename)
        End If
        Try
            Dim oldFile As New System.IO.FileInfo(oldFilename)
            If oldFile.Exists Then
                System.IO.File.Move(oldFilename, newFilename)
            Else
                Throw New System.IO.FileNotFoundException
            End If
        Catch ex As System.IO.FileNotFoundException
            ' do nothing
        Catch ex As Exception
            ' do nothing
        End Try
    End Function

    ''' <summary>
    ''' Small state loop: state 1 checks that the file exists, state 0 sets the flag and state 2
    ''' exits, so a missing file leaves the loop at once. Hidden is ORed in, so read-only and the
    ''' other attributes stay as they were.
    ''' </summary>
    Public Shared Function FileSetAttibuteHidden(ByVal Filename As String) As Boolean
        Dim i As Integer
        i = 1
        Dim LFileInfo As System.IO.FileInfo
        Do
            Select Case i
                Case 1
                    If Not System.IO.File.Exists(Filename) Then i = 2 Else i = 0
                Case 0
                    LFileInfo = New System.IO.FileInfo(Filename)
                    LFileInfo.Attributes = LFileInfo.Attributes Or System.IO.FileAttributes.Hidden
                    i = 2
                Case 2
                    Exit Do
            End Select
        Loop
    End Function

    ''' <summary>
    ''' Same state loop as FileSetAttibuteHidden, but it assigns Normal, which replaces every
    ''' attribute and clears hidden and read-only together. A missing file is a no-op, which lets
    ''' FileDelete and FileRename call it on paths that may not exist.
    ''' </summary>
    Public Shared Function FileSetAttibutesNormal(ByVal Filename As String) As Boolean
        Dim i As Integer
        i = 1
        Dim LFileInfo As System.IO.FileInfo
        Do
            Select Case i
                Case 1
                    If Not System.IO.File.Exists(Filename) Then i = 2 Else i = 0
                Case 0
                    LFileInfo = New System.IO.FileInfo(Filename)
                    LFileInfo.Attributes = System.IO.FileAttributes.Normal
                    i = 2
                Case 2
                    Exit Do
            End Select
        Loop
    End Function

    ''' <summary>
    ''' Appends by growing the array one slot. With three projects UBound is 2, so the array becomes
    ''' four long and Proj lands at index 3. A Nothing array starts with one slot.
    ''' </summary>
    Public Sub AddProject(ByVal Proj As B2B6DataProject, ByVal blnDataChange As Boolean)
        If Me.Projects Is Nothing Then
            Dim myProjects(0) As B2B6DataProject
            Me.Projects = myProjects
        Else
            Dim myProjects As B2B6DataProject() = Me.Projects
            ReDim Preserve myProjects(UBound(Me.Projects) + 1)
            Me.Projects = myProjects
        End If

        Me.Projects(UBound(Me.Projects)) = Proj
        ' Stamped with the current time at insertion, replacing any earlier value. MarkDataChanged
        ' then runs only when the caller asks for it and no change is already pending.
        Proj.IdCreationDate = FormatDateTimeWithSeconds(System.DateTime.Now)
        ' Update de huidge situatie
        If Not blnCurrentDataChanged And blnDataChange Then MarkDataChanged()

    End Sub

    ''' <summary>
    ''' Verwijder een project
    ''' </summary>
    ''' <param name="Project">te verwijderen project</param>
    ''' <param name="blnDataChange">True: stel in dat alle gegevens gewijzigd zijn en dus bewaard moeten worden</param>
    Public Sub DeleteProject(ByVal Project As B2B6DataProject, ByVal blnDataChange As Boolean)
        If Project Is Nothing Then Exit Sub

        ' Removal is by reference: every element that is the same object as Project is dropped,
        ' while an equal but separate object stays. An empty result becomes Nothing, the same
        ' state AddProject starts from.
        Me.Projects = (From GR In Me.Projects Where Not GR Is Project).ToArray
        If Me.Projects.Length = 0 Then Me.Projects = Nothing


        ' Runs only when requested and no change is pending, so a series of deletes calls
        ' MarkDataChanged once.
        If Not blnCurrentDataChanged And blnDataChange Then MarkDataChanged()
    End Sub
    Public Sub AddGpsCalibrationPoint(ByVal GpsCP As B2B6DataGPSCalibrationPoint, ByVal blnDataChange As Boolean)
        GpsCP.IdCreationDate = FormatDateTimeWithSeconds(System.DateTime.Now)
        If GpsCP IsNot Nothing Then
            ' A Sampletaker1 equal to resource strrel21 is replaced by row 1 of
            ' strMonsternemersArray, with columns 1 to 3 going to the sampletaker, company and
            ' certificates fields.
            If GpsCP.Sampletaker1 = My.Resources.strrel21 Then
                GpsCP.Sampletaker1 = strMonsternemersArray(1, 1)
                GpsCP.CompanySampletaker1 = strMonsternemersArray(1, 2)
                GpsCP.CertificatesSampletaker1 = strMonsternemersArray(1, 3)

            End If
            ' Sampletaker2 is filled from row 2 only when both conditions hold: it equals
            ' Laboratory_0, and strMonsternemersArray(11, 1) equals RMS2SO.
            If GpsCP.Sampletaker2 = My.Resources.Laboratory_0 And strMonsternemersArray(11, 1) = My.Resources.RMS2SO Then
                GpsCP.Sampletaker2 = strMonsternemersArray(2, 1)
                GpsCP.CompanySampletaker2 = strMonsternemersArray(2, 2)
                GpsCP.CertificatesSampletaker2 = strMonsternemersArray(2, 3)

            End If
        End If
        ' Same one-slot growth as AddProject. IdCreationDate is stamped again after insertion, so
        ' the stored value is the later time.
        If Me.GPSCalibrationPoints Is Nothing Then
            Dim myIJkpunten(0) As B2B6DataGPSCalibrationPoint
            Me.GPSCalibrationPoints = myIJkpunten
        Else
            Dim myIJkpunten As B2B6DataGPSCalibrationPoint() = Me.GPSCalibrationPoints
            ReDim Preserve myIJkpunten(UBound(Me.GPSCalibrationPoints) + 1)
            Me.GPSCalibrationPoints = myIJkpunten
        End If

        Me.GPSCalibrationPoints(UBound(Me.GPSCalibrationPoints)) = GpsCP
        GpsCP.IdCreationDate = FormatDateTimeWithSeconds(System.DateTime.Now)
        ' Update de huidge situatie
        If Not blnCurrentDataChanged And blnDataChange Then MarkDataChanged()

    End Sub
    ''' <summary>
    ''' Verwijder een ijkpunt
    ''' </summary>
    ''' <param name="IJkloc">te verwijderen ijkpunt</param>
    ''' <param name="blnDataChange">True: stel in dat alle gegevens gewijzigd zijn en dus bewaard moeten worden</param>
    ''' <remarks>Daarna ijkloc array opnieuw in te stellen</remarks>
    Public Sub DeleteGpsCalibrationPoint(ByVal IJkloc As B2B6DataGPSCalibrationPoint, ByVal blnDataChange As Boolean)
        If IJkloc Is Nothing Then Exit Sub

        Dim myIJkpunten() As B2B6DataGPSCalibrationPoint
        myIJkpunten = Nothing
        Dim myGEFOUND As B2B6DataGPSCalibrationPoint
        ' Rebuilds the list in a new array holding the points that are not the same object as
        ' IJkloc, keeping their order. Deleting B from A, B, C gives A, C, and deleting the only
        ' point leaves Nothing.
        For Each myGEFOUND In Me.GPSCalibrationPoints
            If Not myGEFOUND Is IJkloc Then
                If myIJkpunten Is Nothing Then
                    ReDim myIJkpunten(0)
                    myIJkpunten(0) = myGEFOUND
                Else
                    ReDim Preserve myIJkpunten(UBound(myIJkpunten) + 1)
                    myIJkpunten(UBound(myIJkpunten)) = myGEFOUND
                End If
            End If
        Next
        Me.GPSCalibrationPoints = myIJkpunten
        If Me.GPSCalibrationPoints IsNot Nothing Then
            If Me.GPSCalibrationPoints.Length = 0 Then Me.GPSCalibrationPoints = Nothing
        End If
        ' Update de huidge situatie
        If Not blnCurrentDataChanged And blnDataChange Then MarkDataChanged()
    End Sub
    Public Sub AddHeightReferencePoint(ByVal HeightRP As B2B6DataHeightReferencePoint, ByVal blnDataChange As Boolean)
        HeightRP.IdCreationDate = FormatDateTimeWithSeconds(System.DateTime.Now)
        If HeightRP IsNot Nothing Then
            ' Unlike AddGpsCalibrationPoint, Sampletaker1 is matched against SamplingLocations_0,
            ' and the row-2 condition uses strrel21 and strrel19. The rows copied are the same.
            If HeightRP.Sampletaker1 = My.Resources.SamplingLocations_0 Then
                HeightRP.Sampletaker1 = strMonsternemersArray(1, 1)
                HeightRP.CompanySampletaker1 = strMonsternemersArray(1, 2)
                HeightRP.CertificatesSampletaker1 = strMonsternemersArray(1, 3)

            End If
            If HeightRP.Sampletaker2 = My.Resources.strrel21 And strMonsternemersArray(11, 1) = My.Resources.strrel19 Then
                HeightRP.Sampletaker2 = strMonsternemersArray(2, 1)
                HeightRP.CompanySampletaker2 = strMonsternemersArray(2, 2)
                HeightRP.CertificatesSampletaker2 = strMonsternemersArray(2, 3)

            End If
        End If
        ' Grows by one slot as in AddProject. The stamp after insertion determines the stored
        ' IdCreationDate.
        If Me.HeightReferencePoints Is Nothing Then
            Dim myIJkpunten(0) As B2B6DataHeightReferencePoint
            Me.HeightReferencePoints = myIJkpunten
        Else
            Dim myIJkpunten As B2B6DataHeightReferencePoint() = Me.HeightReferencePoints
            ReDim Preserve myIJkpunten(UBound(Me.HeightReferencePoints) + 1)
            Me.HeightReferencePoints = myIJkpunten
        End If

        Me.HeightReferencePoints(UBound(Me.HeightReferencePoints)) = HeightRP
        HeightRP.IdCreationDate = FormatDateTimeWithSeconds(System.DateTime.Now)
        ' Update de huidge situatie
        If Not blnCurrentDataChanged And blnDataChange Then MarkDataChanged()

    End Sub
    ''' <summary>
    ''' Verwijder een hoogtereferentiepunt
    ''' </summary>
    ''' <param name="HeightRP">te verwijderen hoogtereferentiepunt</param>
    ''' <param name="blnDataChange">True: stel in dat alle gegevens gewijzigd zijn en dus bewaard moeten worden</param>
    ''' <remarks>Daarna de array opnieuw in te stellen</remarks>
    Public Sub DeleteHeightReferencePoint(ByVal HeightRP As B2B6DataHeightReferencePoint, ByVal blnDataChange As Boolean)
        If HeightRP Is Nothing Then Exit Sub

        Dim myHeightPoints() As B2B6DataHeightReferencePoint
        myHeightPoints = Nothing
        Dim myGEFOUND As B2B6DataHeightReferencePoint
        ' Works as in DeleteGpsCalibrationPoint: points are matched by reference, order is kept,
        ' and the result is Nothing when no point remains.
        For Each myGEFOUND In Me.HeightReferencePoints
            If Not myGEFOUND Is HeightRP Then
                If myHeightPoints Is Nothing Then
                    ReDim myHeightPoints(0)
                    myHeightPoints(0) = myGEFOUND
                Else
                    ReDim Preserve myHeightPoints(UBound(myHeightPoints) + 1)
                    myHeightPoints(UBound(myHeightPoints)) = myGEFOUND
                End If
            End If
        Next
        Me.HeightReferencePoints = myHeightPoints
        If Me.HeightReferencePoints IsNot Nothing Then
            If Me.HeightReferencePoints.Length = 0 Then Me.HeightReferencePoints = Nothing
        End If
        ' Update de huidge situatie
        If Not blnCurrentDataChanged And blnDataChange Then MarkDataChanged()
    End Sub
End Class
End Namespace

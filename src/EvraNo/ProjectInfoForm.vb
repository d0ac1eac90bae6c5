Imports [Shared]

Namespace EvraNo
''' <summary>
''' Summary screen that stacks run-time labels on BackgroundPanel under the project ID and number
''' rows. The Load handler picks one of two layouts from intSamenvattingType: per-section counts or
''' the plan of one batch inspection. The field values must be set before the form is shown, because
''' everything is built once, on Load.
''' </summary>
Public Class ProjectInfoForm
    Inherits System.Windows.Forms.Form

    '20080827004 start aanpassing#######################################################################################
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' Read only by the batch layout, so a caller that sets intSamenvattingType to 5 must first
    ''' replace this default instance with the batch to show.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' Filled from curPartijkeuring by GetOrCreatePlan when the batch layout runs; the instance
    ''' created here is replaced before any of its fields are read.
    ''' </summary>
    Dim curPartijkeuringPlan As New B2B6DataProjectSIKB1000BatchPlan
    Public intSamenvattingType As Integer  '2=TO_PLAN_ANALYSE, 5=OVERZICHT_PARTIJ
    ''' <summary>
    ''' Starts with one empty slot at index 0 that is never filled. AddLabel grows the array by one
    ''' slot per label, so UBound equals the number of labels added so far. Debiet relies on this to
    ''' tell whether any section wrote anything.
    ''' </summary>
    Dim lblRegel(0) As Label
    ''' <summary>
    ''' Vertical cursor, in unscaled units, for the next label. It starts at 35, the top of the
    ''' designer's project number row, so the first title (+20) lands at 55 and the first plain row
    ''' (+16) at 51.
    ''' </summary>
    Dim intRegel As Integer = 35
    ''' <summary>
    ''' Unscaled width shared by every title and row label. Both layouts set it to 220 before the
    ''' first label is added; if no layout runs it stays 0.
    ''' </summary>
    Dim intLabelBreedte As Integer
    Dim strLabelFontSize As String
    '20080827004 end aanpassing#########################################################################################

    Private Sub ProjectInfoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor stays up while the layout runs. AddLabel sets it again for every label,
        ' and it is reset to the default only after both layout checks have finished.
        Cursor.Current = Cursors.WaitCursor
        '20080827004 start aanpassing#######################################################################################
        If intSamenvattingType = 2 Then
            ' Any value of intSamenvattingType other than 2 or 5 skips both layouts, so the form
            ' shows only the designer's captions and placeholder label texts.
            to_plan_analyse()
        End If
        If intSamenvattingType = 5 Then
            OverzichtPartij()
        End If
        '20080827004 end aanpassing#########################################################################################

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the wait cursor and at once resets it to the default; closing does no other work here.
    ''' </summary>
    Private Sub ProjectInfoForm_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Cursor.Current = Cursors.WaitCursor
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the count summary. Each section below is called only when SharedState.IsAuthorised
    ''' approves the string it is given (second argument False). The call order fixes the
    ''' top-to-bottom order on screen, because every section advances the shared intRegel cursor.
    ''' </summary>
    Private Sub to_plan_analyse()

        intLabelBreedte = 220

        ' Fills only the two designer labels and adds no run-time label, so it does not count
        ' toward the UBound test in Debiet.
        ProjectGegevens()
        If SharedState.IsAuthorised(Resources.StringDecoder.GetString(1261223143), False) Then OpdrachtgeverGegevens()
        If SharedState.IsAuthorised([Shared].StringDecoder.Decode(490694956), False) Then Form1000PartijkeuringGegevens()
        If SharedState.IsAuthorised(Resources.StringDecoder.GetString(1261222915), False) Then Drillings()
        If SharedState.IsAuthorised([Shared].StringDecoder.Decode(490694959), False) Then Oeverlinietracering()
        If SharedState.IsAuthorised(Resources.StringDecoder.GetString(1261223142), False) Then GrondverzetMetingen()
        If SharedState.IsAuthorised([Shared].StringDecoder.Decode(490695118), False) Then Peilmeting()
        If SharedState.IsAuthorised(Resources.StringDecoder.GetString(1261223137), False) Then Hoogtereferentie()
        If SharedState.IsAuthorised([Shared].StringDecoder.Decode(490694958), False) Then GPSMetingen()
        If SharedState.IsAuthorised(Resources.StringDecoder.GetString(1261222920), False) Then GPSIjkpunten()
        ' Runs unconditionally and last. It only adds rows when no section before it produced a
        ' label, so it must stay after every section call.
        Debiet()

    End Sub

    ''' <summary>
    ''' Builds the batch inspection layout. The plan lookup and the window caption come first; then
    ''' the project ID and number, then the plan rows, all drawn under the same intRegel cursor.
    ''' </summary>
    Private Sub OverzichtPartij()
        intLabelBreedte = 220

        ' Picks the plan from the batch the caller stored in curPartijkeuring.
        ' PartijkeuringGegevens repeats this call, so the layout does not depend on this
        ' assignment.
        curPartijkeuringPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        Me.Text = "Partijkeuring"
        ProjectGegevens()
        PartijkeuringGegevens()
    End Sub

    ''' <summary>
    ''' Writes one row per plan field, grouped under titles, in the fixed order of the calls. Most
    ''' rows are a prefix string, then a value from curProject or the plan, then sometimes a suffix
    ''' that is added only when the value differs from a given string. Every AddRegel here is one
    ''' line high except the activities and remarks rows, which get a height derived from their text
    ''' length.
    ''' </summary>
    Private Sub PartijkeuringGegevens()
        Dim strWaarde As String
        Dim strProt As String

        curPartijkeuringPlan = DrillingHelpers.GetOrCreatePlan(curPartijkeuring)
        ' strResultatenDatum is built once from the project and batch. Many rows below choose
        ' their leading text by testing whether a given item appears in it, so it steers the
        ' prefixes of most plan rows.
        Dim strResultatenDatum As String = DrillingHelpers.BuildBatchDescription(curProject, curPartijkeuring)

        AddRegel(Resources.StringDecoder.GetString(1261223149) & curProject.SecurityLevel, 1)
        AddTitel([Shared].StringDecoder2.DecodeString(490694939))
        ' The batch row shows the numeric ID, then " - ", then the batch name, for example 12 -
        ' North pile.
        AddRegel(Resources.CharTable.Decrypt(1261223117) & CStr(curPartijkeuring.ID) & " - " & curPartijkeuring.BatchName, 1)
        AddTitel([Shared].StringDecoder3.DecodeString(490695157))
        AddRegel(Resources.StringDecoder3.GetString(1261223104) & curPartijkeuringPlan.Sampletaker1, 1)
        Dim strSamplingDatumTijd As String = DrillingHelpers.FormatCompactDate(DrillingHelpers.ParseDateSafe(curPartijkeuringPlan.LastSaveDateTime), [Shared].StringDecoder3.DecodeString(490695156))
        If strSamplingDatumTijd = Resources.CharTable.Decrypt(1261223109) Then strSamplingDatumTijd = Resources.StringDecoder3.GetString(1261222982)
        AddRegel(Resources.StringDecoder3.GetString(1261223107) & strSamplingDatumTijd, 1)

        AddTitel([Shared].StringDecoder3.DecodeString(490695159))
        AddRegel(Resources.StringDecoder3.GetString(1261223106) & curProject.SponsorCompany, 1)
        AddRegel([Shared].StringDecoder.Decode(490694951) & curProject.SponsorContactPerson, 1)
        AddRegel(Resources.CharTable.Decrypt(1261223116) & curProject.SponsorContactPersonMobileNumber, 1)
        AddRegel([Shared].StringDecryptor.DecodeString(1261223126) & curProject.LocationName, 1)
        ' The street, house number and house letter are joined, with a space between street and
        ' number. The letter addition and its separator are appended only when the addition is not
        ' "-", so "-" works as a "none" marker.
        Dim strLocatieAdres As String = curProject.LocationAddress1 & " " & curProject.LocationAddress1Nr & curProject.LocationAddress1HouseLetter & _
            If(curProject.LocationAddress1LetterAddition <> "-", Resources.StringDecoder3.GetString(1261223117) & curProject.LocationAddress1LetterAddition, "")
        ' Each row of this form chooses one of two leading strings by whether ListContainsItem
        ' finds a given item in strResultatenDatum, then adds a label and the value. The same
        ' pattern repeats on most rows below.
        AddRegel(If(DrillingHelpers.ListContainsItem(Resources.StringDecoder3.GetString(1261223116), strResultatenDatum), [Shared].StringDecoder.Decode(490694950), [Shared].StringDecoder2.DecodeString(490695055)) & Resources.CharTable.Decrypt(1261223119) & strLocatieAdres, 1)
        ' The second address line is shown only when LocationAddress2 differs from the string it
        ' is compared with; otherwise no row is added and intRegel does not move.
        If curProject.LocationAddress2 <> [Shared].StringDecryptor.DecodeString(1261222979) Then AddRegel([Shared].StringDecoder2.DecodeString(490694938) & curProject.LocationAddress2, 1)
        AddRegel(If(DrillingHelpers.ListContainsItem(Resources.StringDecoder2.Decode(1261223128), strResultatenDatum), Resources.StringDecoder3.GetString(1261223119), Resources.StringDecoder.GetString(1261222976)) & [Shared].StringDecoder.Decode(490694945) & curProject.LocationCity, 1)
        AddRegel(Resources.CharTable.Decrypt(1261223118) & curProject.SecurityLevel, 1)
        AddTitel([Shared].StringDecryptor.DecodeString(1261223121))
        AddRegel(If(DrillingHelpers.ListContainsItem(Resources.StringDecoder2.Decode(1261223131), strResultatenDatum), Resources.StringDecoder3.GetString(1261223119), Resources.StringDecoder.GetString(1261222976)) & [Shared].StringDecoder.Decode(490694944) & curPartijkeuringPlan.Material, 1)
        AddRegel(Resources.CharTable.Decrypt(1261223113) & curPartijkeuringPlan.VolumeSituation, 1)
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecryptor.DecodeString(1261223120), strResultatenDatum), [Shared].StringDecoder3.DecodeString(490695158), [Shared].StringDecoder.Decode(490695054)) & _
            Resources.StringDecoder.GetString(1261223148) & curPartijkeuringPlan.Protocol, 1)
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder2.DecodeString(490694933), strResultatenDatum), Resources.StringDecoder2.Decode(1261223130), [Shared].StringDecoder3.DecodeString(490695052)) & Resources.StringDecoder3.GetString(1261223118) & curPartijkeuringPlan.Method, 1)
        ' The depth row shows DepthTop and DepthBottom joined by JoinParts with a separator
        ' string, on one line.
        AddRegel([Shared].StringDecoder.Decode(490694947) & DrillingHelpers.JoinParts(curPartijkeuringPlan.DepthTop, curPartijkeuringPlan.DepthBottom, Resources.StringDecoder3.GetString(1261223113)), 1)
        ' Exactly one volume row is written. The comparison of Mass picks which prefix item,
        ' leading strings and label are used. In both branches the suffix depends on whether
        ' Volume equals a given string.
        If curPartijkeuringPlan.Mass <> Resources.StringDecoder.GetString(1261222976) Then
            AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecryptor.DecodeString(1261223123), strResultatenDatum), [Shared].StringDecoder3.DecodeString(490695052), [Shared].StringDecoder.Decode(490695054)) & Resources.StringDecoder.GetString(1261223151) & curPartijkeuringPlan.Volume & _
                If(curPartijkeuringPlan.Volume <> [Shared].StringDecoder3.DecodeString(490695052), Resources.StringDecoder.GetString(1261223150), Resources.CharTable.Decrypt(1261222980)), 1)
        Else
            AddRegel(If(DrillingHelpers.ListContainsItem(Resources.StringDecoder3.GetString(1261223112), strResultatenDatum), [Shared].StringDecoder.Decode(490694950), [Shared].StringDecoder2.DecodeString(490695055)) & Resources.CharTable.Decrypt(1261223112) & curPartijkeuringPlan.Volume & _
                If(curPartijkeuringPlan.Volume <> [Shared].StringDecoder.Decode(490695054), Resources.CharTable.Decrypt(1261223115), Resources.StringDecoder2.Decode(1261222983)), 1)
        End If
        ' Exactly one density row is written. The choice of branch depends on Mass, not on
        ' Density; Density only decides the trailing suffix.
        If curPartijkeuringPlan.Mass = [Shared].StringDecoder2.DecodeString(490695055) Then
            AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder.Decode(490694946), strResultatenDatum), Resources.CharTable.Decrypt(1261223114), Resources.StringDecoder2.Decode(1261222983)) & [Shared].StringDecryptor.DecodeString(1261223122) & curPartijkeuringPlan.Density & _
                If(curPartijkeuringPlan.Density <> Resources.CharTable.Decrypt(1261222980), [Shared].StringDecryptor.DecodeString(1261223133), Resources.StringDecoder3.GetString(1261222982)), 1)
        Else
            AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder3.DecodeString(490695153), strResultatenDatum), Resources.StringDecoder.GetString(1261222976), Resources.CharTable.Decrypt(1261222980)) & [Shared].StringDecoder2.DecodeString(490694932) & curPartijkeuringPlan.Density & _
                If(curPartijkeuringPlan.Density <> Resources.StringDecoder.GetString(1261222976), [Shared].StringDecoder2.DecodeString(490694935), [Shared].StringDecryptor.DecodeString(1261222979)), 1)

        End If

        ' strWaarde takes Mass when Mass differs from a given string. Otherwise it takes a value
        ' derived from Volume and Density by ConvertDeviationValue, the same call the flow-rate
        ' block uses for its total.
        If curPartijkeuringPlan.Mass <> Resources.StringDecoder2.Decode(1261222983) Then
            strWaarde = curPartijkeuringPlan.Mass
        Else
            strWaarde = DrillingHelpers.ConvertDeviationValue(curPartijkeuringPlan.Volume, curPartijkeuringPlan.Density)
        End If
        ' ParseNumber is given -1 as its second argument. A parsed result above 100 goes through
        ' ExtractIdentifier; anything else goes through NormalizeNumber with 1 as its second
        ' argument. For example, a parsed 250 takes the first path and 80 takes the second.
        If DrillingHelpers.ParseNumber(strWaarde, -1) > 100 Then
            strWaarde = DrillingHelpers.ExtractIdentifier(strWaarde)
        Else
            strWaarde = DrillingHelpers.NormalizeNumber(strWaarde, 1)
        End If

        ' Exactly one mass row is written. Mass decides both the branch and the suffix.
        If curPartijkeuringPlan.Mass = [Shared].StringDecoder3.DecodeString(490695052) Then
            AddRegel(If(DrillingHelpers.ListContainsItem(Resources.StringDecoder2.Decode(1261223141), strResultatenDatum), Resources.StringDecoder3.GetString(1261223119), Resources.StringDecoder.GetString(1261222976)) & [Shared].StringDecoder.Decode(490694973) & curPartijkeuringPlan.Mass & _
                If(curPartijkeuringPlan.Mass <> Resources.StringDecoder3.GetString(1261222982), [Shared].StringDecoder.Decode(490694972), [Shared].StringDecoder2.DecodeString(490695055)), 1)
        Else
            AddRegel(If(DrillingHelpers.ListContainsItem(Resources.CharTable.Decrypt(1261223125), strResultatenDatum), [Shared].StringDecryptor.DecodeString(1261222979), Resources.StringDecoder3.GetString(1261222982)) & [Shared].StringDecoder3.DecodeString(490695152) & curPartijkeuringPlan.Mass & _
                If(curPartijkeuringPlan.Mass <> [Shared].StringDecryptor.DecodeString(1261222979), [Shared].StringDecoder3.DecodeString(490695155), [Shared].StringDecoder.Decode(490695054)), 1)
        End If

        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecryptor.DecodeString(1261223132), strResultatenDatum), [Shared].StringDecoder3.DecodeString(490695158), [Shared].StringDecoder.Decode(490695054)) & Resources.StringDecoder.GetString(1261223145) & curPartijkeuringPlan.ExpectedQuality, 1)
        ' The expected D95 row is added only when Protocol differs from the string it is compared
        ' with, so some protocols skip this row entirely.
        If curPartijkeuringPlan.Protocol <> Resources.StringDecoder3.GetString(1261222995) Then
            AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecryptor.DecodeString(1261223135), strResultatenDatum), [Shared].StringDecoder3.DecodeString(490695158), [Shared].StringDecoder.Decode(490695054)) & Resources.StringDecoder.GetString(1261223144) & curPartijkeuringPlan.ExpectedD95 & _
                If(curPartijkeuringPlan.ExpectedD95 <> [Shared].StringDecoder3.DecodeString(490695052), Resources.StringDecoder.GetString(1261223147), Resources.CharTable.Decrypt(1261222980)), 1)
        End If
        AddRegel([Shared].StringDecoder3.DecodeString(490695154) & curPartijkeuringPlan.ExpectedLevelDryMaterial & If(curPartijkeuringPlan.ExpectedLevelDryMaterial <> [Shared].StringDecryptor.DecodeString(1261222979), [Shared].StringDecoder3.DecodeString(490694925), [Shared].StringDecoder.Decode(490695054)), 1)
        AddTitel([Shared].StringDecoder2.DecodeString(490694934))
        AddRegel(Resources.CharTable.Decrypt(1261223124) & curPartijkeuringPlan.ClientType, 1)
        ' The maximum batch size suffix is added only when MaxBatchSize differs from both strings
        ' it is compared with. `And` evaluates both comparisons; neither has side effects.
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecryptor.DecodeString(1261223134), strResultatenDatum), [Shared].StringDecoder3.DecodeString(490695158), [Shared].StringDecoder.Decode(490695054)) & Resources.StringDecoder.GetString(1261223146) & curPartijkeuringPlan.MaxBatchSize & _
            If(curPartijkeuringPlan.MaxBatchSize <> [Shared].StringDecoder3.DecodeString(490695052) And curPartijkeuringPlan.MaxBatchSize <> Resources.StringDecoder3.GetString(1261223115), Resources.StringDecoder2.Decode(1261223140), [Shared].StringDecoder3.DecodeString(490695052)), 1)

        ' The three signing and execution dates go through ReorderDateParts with the same pattern
        ' string, so they share one display order.
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder.Decode(490694975), strResultatenDatum), Resources.CharTable.Decrypt(1261223114), Resources.StringDecoder2.Decode(1261222983)) & [Shared].StringDecryptor.DecodeString(1261223129) & DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.ExecutionDate, [Shared].StringDecryptor.DecodeString(1261223128)), 1)
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder2.DecodeString(490694929), strResultatenDatum), Resources.StringDecoder2.Decode(1261223130), [Shared].StringDecoder3.DecodeString(490695052)) & Resources.StringDecoder3.GetString(1261223114) & curProject.ProjectLeader, 1)
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder.Decode(490694974), strResultatenDatum), Resources.CharTable.Decrypt(1261223114), Resources.StringDecoder2.Decode(1261222983)) & [Shared].StringDecryptor.DecodeString(1261223131) & DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.SignDateProjectLeader, [Shared].StringDecryptor.DecodeString(1261223128)), 1)
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder2.DecodeString(490694928), strResultatenDatum), Resources.StringDecoder2.Decode(1261223130), [Shared].StringDecoder3.DecodeString(490695052)) & Resources.StringDecoder3.GetString(1261223125) & curPartijkeuringPlan.PlannedSampleTaker1, 1)
        AddRegel(If(DrillingHelpers.ListContainsItem([Shared].StringDecoder.Decode(490694969), strResultatenDatum), Resources.CharTable.Decrypt(1261223114), Resources.StringDecoder2.Decode(1261222983)) & [Shared].StringDecryptor.DecodeString(1261223130) & DrillingHelpers.ReorderDateParts(curPartijkeuringPlan.SignDateSampleTaker1, [Shared].StringDecryptor.DecodeString(1261223128)), 1)
        AddRegel([Shared].StringDecoder2.DecodeString(490694931) & curPartijkeuringPlan.PlannedSampleTaker2, 1)

        AddTitel(Resources.StringDecoder2.Decode(1261223143))
        ' The estimated fee is built from three calls to EstimateFee with the same arguments. The
        ' result of ExtractIdentifier, then SharedState.Rds (only when segment 1 of the fee
        ' differs from a given string), then segment 2 are joined.
        strWaarde = DrillingHelpers.ExtractIdentifier(DrillingHelpers.EstimateFee(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density)) & _
                If(DrillingHelpers.ExtractSegment(DrillingHelpers.EstimateFee(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density), 1) <> [Shared].StringDecoder.Decode(490695054), _
                SharedState.Rds, Resources.StringDecoder2.Decode(1261222983)) & DrillingHelpers.ExtractSegment(DrillingHelpers.EstimateFee(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density), 2)
        ' The joined fee value is normalised a second time. A value equal to a given string stays
        ' as it is. Otherwise ExtractIdentifier is kept, and segment 2 is either replaced by a
        ' fixed string (when it equals a given string) or re-attached after SharedState.Rds.
        strWaarde = If(strWaarde = Resources.CharTable.Decrypt(1261222980), Resources.CharTable.Decrypt(1261222980), _
                DrillingHelpers.ExtractIdentifier(strWaarde) & If(DrillingHelpers.ExtractSegment(strWaarde, 2) = [Shared].StringDecoder.Decode(490694968), [Shared].StringDecoder2.DecodeString(490695055), SharedState.Rds & DrillingHelpers.ExtractSegment(strWaarde, 2)))

        ' The unit suffix after the fee is added only when the final value differs from the string
        ' it is compared with.
        AddRegel(Resources.StringDecoder.GetString(1261223157) & strWaarde & If(strWaarde <> Resources.StringDecoder3.GetString(1261222982), [Shared].StringDecoder.Decode(490694971), [Shared].StringDecoder2.DecodeString(490695055)), 1)

        ' ConvertValue uses only Protocol and ExpectedD95, unlike the fee, weight and factor rows,
        ' which also take Density.
        strWaarde = DrillingHelpers.ConvertValue(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95)
        AddRegel(Resources.StringDecoder2.Decode(1261223142) & strWaarde & If(strWaarde <> Resources.CharTable.Decrypt(1261222980), [Shared].StringDecryptor.DecodeString(1261223141), Resources.StringDecoder3.GetString(1261222982)), 1)

        ' Same two-step build as the fee, this time from ComputeWeight. The resulting row also
        ' appends the protocol label from GetLabel, but only when the value differs from a given
        ' string.
        strWaarde = DrillingHelpers.ExtractIdentifier(DrillingHelpers.ComputeWeight(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density)) & _
                If(DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeWeight(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density), 1) <> [Shared].StringDecryptor.DecodeString(1261222979), _
                SharedState.Rds, [Shared].StringDecoder.Decode(490695054)) & DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeWeight(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density), 2)
        strWaarde = If(strWaarde = [Shared].StringDecoder3.DecodeString(490695052), [Shared].StringDecoder3.DecodeString(490695052), _
                DrillingHelpers.ExtractIdentifier(strWaarde) & If(DrillingHelpers.ExtractSegment(strWaarde, 2) = [Shared].StringDecryptor.DecodeString(1261223140), Resources.StringDecoder3.GetString(1261222982), SharedState.Rds & DrillingHelpers.ExtractSegment(strWaarde, 2)))
        strProt = DrillingHelpers.GetLabel(curPartijkeuringPlan.Protocol)
        AddRegel([Shared].StringDecoder3.DecodeString(490694924) & strWaarde & If(strWaarde <> Resources.StringDecoder2.Decode(1261222983), Resources.StringDecoder3.GetString(1261223117) & strProt, Resources.StringDecoder.GetString(1261222976)), 1)

        ' Same two-step build, from ComputeFactor. Its row adds the protocol label after a
        ' different separator string than the weight row uses.
        strWaarde = DrillingHelpers.ExtractIdentifier(DrillingHelpers.ComputeFactor(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density)) & _
                If(DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeFactor(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density), 1) <> [Shared].StringDecoder2.DecodeString(490695055), _
                SharedState.Rds, [Shared].StringDecoder3.DecodeString(490695052)) & DrillingHelpers.ExtractSegment(DrillingHelpers.ComputeFactor(curPartijkeuringPlan.Protocol, curPartijkeuringPlan.ExpectedD95, curPartijkeuringPlan.Density), 2)
        strWaarde = If(strWaarde = Resources.StringDecoder2.Decode(1261222983), Resources.StringDecoder2.Decode(1261222983), _
                DrillingHelpers.ExtractIdentifier(strWaarde) & If(DrillingHelpers.ExtractSegment(strWaarde, 2) = [Shared].StringDecoder2.DecodeString(490694930), [Shared].StringDecryptor.DecodeString(1261222979), SharedState.Rds & DrillingHelpers.ExtractSegment(strWaarde, 2)))
        strProt = DrillingHelpers.GetLabel(curPartijkeuringPlan.Protocol)
        AddRegel(Resources.StringDecoder2.Decode(1261223137) & strWaarde & If(strWaarde <> Resources.CharTable.Decrypt(1261222980), [Shared].StringDecryptor.DecodeString(1261222949) & strProt, Resources.StringDecoder3.GetString(1261222982)), 1)

        ' The grabbings row shows the stored NumberOfGrabbings, unless it equals the string it is
        ' compared with. In that case the description GetDescription returns for the protocol is
        ' shown instead.
        AddRegel([Shared].StringDecryptor.DecodeString(1261223143) & If(curPartijkeuringPlan.NumberOfGrabbings <> [Shared].StringDecryptor.DecodeString(1261222979), curPartijkeuringPlan.NumberOfGrabbings, DrillingHelpers.GetDescription(curPartijkeuringPlan.Protocol)), 1)

        ' Both flow-rate rows exist only when IsSupportedUnit accepts Method and Debiet differs
        ' from a given string. The duration row below is never written without the flow-rate row
        ' above it.
        If DrillingHelpers.IsSupportedUnit(curPartijkeuringPlan.Method) Then
            If curPartijkeuringPlan.Debiet <> [Shared].StringDecoder2.DecodeString(490695055) Then
                AddRegel(Resources.StringDecoder3.GetString(1261223124) & curPartijkeuringPlan.Debiet & If(curPartijkeuringPlan.Debiet <> Resources.StringDecoder2.Decode(1261222983), Resources.StringDecoder3.GetString(1261223127), Resources.StringDecoder.GetString(1261222976)), 1)

                Dim strTotaal As String = DrillingHelpers.ConvertDeviationValue(curPartijkeuringPlan.Volume, curPartijkeuringPlan.Density)

                Dim strNumberOfGrabbings As String = DrillingHelpers.GetDescription(curPartijkeuringPlan.Protocol)

                strWaarde = DrillingHelpers.CalculateMinutes(strTotaal, curPartijkeuringPlan.Debiet, strNumberOfGrabbings)
                AddRegel(Resources.StringDecoder.GetString(1261223156) & strWaarde & If(strWaarde <> Resources.StringDecoder3.GetString(1261222982), [Shared].StringDecoder.Decode(490694970), [Shared].StringDecoder2.DecodeString(490695055)), 1)
            End If
        End If
        AddRegel(Resources.StringDecoder.GetString(1261223159) & curPartijkeuringPlan.MechanicalTool, 1)
        AddRegel([Shared].StringDecoder2.DecodeString(490694957) & curPartijkeuringPlan.Lab, 1)

        AddTitel(Resources.StringDecoder2.Decode(1261223136))

        ' The activities block is omitted row by row when Activities is Nothing; its title is
        ' still written.
        Dim actijvity As B2B6DataProjectSIKB1000BatchPlanActivity
        Dim strActiviteitString As String
        Dim intActiviteitLengte As Integer
        If curPartijkeuringPlan.Activities IsNot Nothing Then
            For Each actijvity In curPartijkeuringPlan.Activities
                strActiviteitString = CStr(actijvity.ID) & Resources.StringDecoder3.GetString(1261223126) & actijvity.Description
                ' CountMatchingSegments with 35 gives the number of display lines for the row.
                ' AddRegel then makes the label taller and moves the cursor down by 16 units for
                ' each line beyond the first.
                intActiviteitLengte = DrillingHelpers.CountMatchingSegments(35, strActiviteitString)
                AddRegel(strActiviteitString, intActiviteitLengte)
            Next
        End If
        AddTitel(Resources.StringDecoder3.GetString(1261223121))
        ' Line breaks are removed before measuring, and 30 is passed as the first argument instead
        ' of 35.
        Dim strprojectleidersOpmerkingen As String = DrillingHelpers.RemoveLineBreaks(curPartijkeuringPlan.ProjectLeaderRemarks)
        ' The line count is taken before the empty check below, so a replaced placeholder text
        ' gets the height measured from the original remarks.
        Dim intprojectleidersOpmerkingenLengte As Integer = DrillingHelpers.CountMatchingSegments(30, strprojectleidersOpmerkingen)

        If strprojectleidersOpmerkingen = Resources.StringDecoder.GetString(1261222976) Then
            strprojectleidersOpmerkingen = [Shared].StringDecryptor.DecodeString(1261223142)
        End If
        AddRegel(strprojectleidersOpmerkingen, intprojectleidersOpmerkingenLengte)

        ' When strResultatenDatum differs from the string it is compared with, two more rows are
        ' appended at the end. The first is given a string that elsewhere marks empty values.
        If strResultatenDatum <> Resources.CharTable.Decrypt(1261222980) Then
            AddRegel(Resources.StringDecoder.GetString(1261222976), 1)
            AddRegel([Shared].StringDecoder2.DecodeString(490694956), 1)
        End If

    End Sub

    ''' <summary>
    ''' A title row is 20 units below the previous row, four more than a plain row, which leaves a
    ''' visible gap above each group. Its label is 20 high and starts at left 5.
    ''' </summary>
    Private Sub AddTitel(ByVal text As String)
        intRegel += 20

        AddLabel(text, intLabelBreedte, 20, 5, intRegel, [Shared].StringDecoder.Decode(490694965), 9, [Shared].StringDecoder3.DecodeString(490694927))
    End Sub

    ''' <summary>
    ''' A one-line row advances intRegel by 16 and is 20 high, so it overlaps the next row by 4
    ''' units. For n lines the label is 20+16*(n-1) high and the cursor moves a further 16*(n-1).
    ''' For example, n=3 gives height 52 and a total advance of 48, so the next row starts 16 below
    ''' the last line.
    ''' </summary>
    Private Sub AddRegel(ByVal text As String, Optional ByVal intSamenvattingRegels As Integer = 1)
        intRegel += 16
        Dim intLabelHoogte As Integer = 20
        If intSamenvattingRegels > 1 Then
            intLabelHoogte = 20 + 16 * (intSamenvattingRegels - 1)
        End If
        AddLabel(text, intLabelBreedte, intLabelHoogte, 5, intRegel, [Shared].StringDecryptor.DecodeString(1261223137), 9, [Shared].StringDecoder2.DecodeString(490694959))
        If intSamenvattingRegels > 1 Then
            intRegel += 16 * (intSamenvattingRegels - 1)
        End If

    End Sub

    ''' <summary>
    ''' Draws a count at left 188, width 31, at the current intRegel without moving it. It must
    ''' therefore follow the AddRegel of the row it belongs to, so the number sits at the right end
    ''' of that row.
    ''' </summary>
    Private Sub AddAantal(ByVal text As Integer)
        AddLabel(CStr(text), 31, 20, 188, intRegel, [Shared].StringDecoder.Decode(490694964), 9, [Shared].StringDecoder3.DecodeString(490694926))
    End Sub

    ''' <summary>
    ''' Creates one label and adds it to BackgroundPanel, whose AutoScroll lets long summaries
    ''' scroll. All positions and sizes are given in unscaled units and multiplied by
    ''' SharedState.intPixelFactor here.
    ''' </summary>
    Private Sub AddLabel(ByVal text As String, ByVal width As Integer, _
        ByVal height As Integer, ByVal left As Integer, ByVal top As Integer, _
        ByVal anchor As String, ByVal afmeting As Integer, ByVal kleur As String)
        Dim lbl As New Label
        ' Grows the array before the label is stored, so the new label always lands in the last
        ' slot and slot 0 stays empty.
        ReDim Preserve lblRegel(UBound(lblRegel) + 1)

        lbl.Text = text
        lbl.Width = width * SharedState.intPixelFactor
        lbl.Height = height * SharedState.intPixelFactor
        lbl.Left = left * SharedState.intPixelFactor
        lbl.Top = top * SharedState.intPixelFactor

        ' The alignment is chosen by comparing anchor with three strings. If none match, the label
        ' keeps its default alignment.
        If anchor = Resources.CharTable.Decrypt(1261223127) Then
            lbl.TextAlign = ContentAlignment.TopCenter
        End If
        If anchor = Resources.CharTable.Decrypt(1261223126) Then
            lbl.TextAlign = ContentAlignment.TopLeft
        End If
        If anchor = Resources.CharTable.Decrypt(1261223121) Then
            lbl.TextAlign = ContentAlignment.TopRight
        End If

        ' kleur selects a regular or a bold font of size afmeting in the label's current font
        ' family. When neither string matches, the font is left unchanged and afmeting has no
        ' effect.
        If kleur = Resources.CharTable.Decrypt(1261223120) Then
            lbl.Font = New Drawing.Font(lbl.Font.Name, afmeting, FontStyle.Regular)
        End If
        If kleur = [Shared].StringDecoder.Decode(490694967) Then
            lbl.Font = New Drawing.Font(lbl.Font.Name, afmeting, FontStyle.Bold)
        End If

        Me.BackgroundPanel.Controls.Add(lbl)
        ' Brings each new label in front of earlier ones, so where two rows overlap by 4 units the
        ' later row is drawn on top.
        lbl.BringToFront()
        lbl.Visible = True
        Cursor.Current = Cursors.WaitCursor
        ' The label is stored only after it is on the panel; lblRegel is the only reference this
        ' class keeps to the run-time labels.
        lblRegel(UBound(lblRegel)) = lbl

    End Sub

    Private Sub ProjectGegevens()
        ' These two designer labels are filled directly. No run-time label is added, so intRegel
        ' and lblRegel are untouched.
        ProjectIdLabel.Text = curProject.ID.ToString
        ProjectNumberLabel.Text = curProject.ProjectNumber
    End Sub

    ''' <summary>
    ''' Counts the project's individual samples and the barcode samples under each one; a Nothing
    ''' array at either level counts as zero. The title and the first row appear only when there is
    ''' at least one individual sample, and the barcode row only when its count is above zero.
    ''' </summary>
    Private Sub OpdrachtgeverGegevens()
        Dim countIndividualSample As Integer
        Dim individualSample As B2B6DataProjectIndividualSample
        Dim countBarcodeSample As Integer
        Dim individualSamples() As B2B6DataProjectIndividualSample
        Dim i As Integer
        Dim barcodeSamples() As B2B6DataProjectIndividualSampleBarcodeSample
        Dim barcodeSample As B2B6DataProjectIndividualSampleBarcodeSample
        Dim n As Integer

        countIndividualSample = 0
        countBarcodeSample = 0
        If curProject.IndividualSamples IsNot Nothing Then
            individualSamples = curProject.IndividualSamples
            For i = 0 To individualSamples.Length - 1
                individualSample = individualSamples(i)
                countIndividualSample = countIndividualSample + 1
                If individualSample.BarcodeSamples IsNot Nothing Then
                    barcodeSamples = individualSample.BarcodeSamples
                    For n = 0 To barcodeSamples.Length - 1
                        barcodeSample = barcodeSamples(n)
                        countBarcodeSample = countBarcodeSample + 1
                    Next
                End If
            Next
        End If

        If countIndividualSample > 0 Then
            AddTitel(Resources.StringDecoder2.Decode(1261223122))
            AddRegel([Shared].StringDecryptor.DecodeString(1261223113), 1)
            AddAantal(countIndividualSample)
            If countBarcodeSample > 0 Then
                AddRegel(Resources.StringDecoder3.GetString(1261223111), 1)
                AddAantal(countBarcodeSample)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Counts batches, form samples across all batch forms, and barcode samples across all form
    ''' samples. A batch whose Form or Samples is Nothing adds only to the batch count.
    ''' </summary>
    Private Sub Form1000PartijkeuringGegevens()
        Dim countBatch As Integer
        Dim batch As B2B6DataProjectSIKB1000Batch
        Dim countResultatenTotaal As Integer

        Dim countLocations As Integer
        Dim form1000Batch As B2B6DataProjectSIKB1000BatchForm
        Dim formSamples() As B2B6DataProjectSIKB1000BatchFormSample
        Dim formSample As B2B6DataProjectSIKB1000BatchFormSample
        Dim n As Integer
        Dim barcodeSamples() As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
        Dim barcodeSample As B2B6DataProjectSIKB1000BatchFormSampleBarcodeSample
        Dim x As Integer

        countBatch = 0
        countLocations = 0
        countResultatenTotaal = 0
        If curProject.SIKB1000Batches IsNot Nothing Then
            For Each batch In curProject.SIKB1000Batches
                countBatch = countBatch + 1

                If batch.Form IsNot Nothing Then
                    form1000Batch = batch.Form

                    If form1000Batch.Samples IsNot Nothing Then
                        formSamples = form1000Batch.Samples
                        For n = 0 To formSamples.Length - 1
                            formSample = formSamples(n)
                            countLocations = countLocations + 1
                            If formSample.BarcodeSamples IsNot Nothing Then
                                barcodeSamples = formSample.BarcodeSamples
                                For x = 0 To barcodeSamples.Length - 1
                                    barcodeSample = barcodeSamples(x)
                                    countResultatenTotaal = countResultatenTotaal + 1
                                Next
                            End If
                        Next
                    End If
                End If
            Next
        End If

        ' The three counts are nested, so a sample or barcode count above zero implies at least
        ' one batch; the title written here therefore always comes before the other two rows.
        If countBatch > 0 Then
            AddTitel([Shared].StringDecoder.Decode(490694952))
            AddRegel(Resources.StringDecoder.GetString(1261223136), 1)
            AddAantal(countBatch)
        End If
        If countLocations > 0 Then
            AddRegel(Resources.StringDecoder2.Decode(1261223133), 1)
            AddAantal(countLocations)
        End If
        If countResultatenTotaal > 0 Then
            AddRegel([Shared].StringDecoder.Decode(490694955), 1)
            AddAantal(countResultatenTotaal)
        End If

    End Sub

    ''' <summary>
    ''' Walks every drilling in two independent branches: gauge tubes, with their groundwater
    ''' samples and the barcode samples under those, and drilling levels, with their barcode samples
    ''' and optional test trench barcode samples. Each Nothing array along the way is skipped and
    ''' adds nothing.
    ''' </summary>
    Private Sub Drillings()
        Dim countDrillings As Integer
        Dim drillingArray() As B2B6DataProjectSIKB2000Drilling
        Dim drilling As B2B6DataProjectSIKB2000Drilling
        Dim i As Integer
        Dim countpeilbuis As Integer

        Dim countDrillingLevels As Integer

        Dim countSoilSamples As Integer
        Dim countGroundwaterSamples As Integer
        Dim countPFOSPFOASamples As Integer
        Dim countTestTrenches As Integer
        Dim countTestpitSamples As Integer

        countDrillings = 0
        countpeilbuis = 0
        countDrillingLevels = 0

        countSoilSamples = 0
        countGroundwaterSamples = 0
        countPFOSPFOASamples = 0
        countTestTrenches = 0
        countTestpitSamples = 0

        If curProject.SIKB2000Drillings IsNot Nothing Then
            drillingArray = curProject.SIKB2000Drillings
            For i = 0 To drillingArray.Length - 1
                drilling = drillingArray(i)
                countDrillings = countDrillings + 1
                If drilling.GaugeTubes IsNot Nothing Then
                    Dim gaugetube As B2B6DataProjectSIKB2000DrillingGaugeTube
                    Dim i2 As Integer
                    For i2 = 0 To drilling.GaugeTubes.Length - 1
                        gaugetube = drilling.GaugeTubes(i2)
                        countpeilbuis = countpeilbuis + 1
                        If gaugetube.GroundWaterSamples IsNot Nothing Then
                            Dim groundwaterSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSample
                            Dim i3 As Integer
                            For i3 = 0 To gaugetube.GroundWaterSamples.Length - 1
                                groundwaterSample = gaugetube.GroundWaterSamples(i3)
                                countGroundwaterSamples = countGroundwaterSamples + 1
                                If groundwaterSample.BarcodeSamples IsNot Nothing Then
                                    Dim barcodeSample As B2B6DataProjectSIKB2000DrillingGaugeTubeGroundWaterSampleBarcodeSample
                                    Dim i4 As Integer
                                    For i4 = 0 To groundwaterSample.BarcodeSamples.Length - 1
                                        barcodeSample = groundwaterSample.BarcodeSamples(i4)
                                        ' This counter goes up once per barcode sample under a
                                        ' groundwater sample, whatever the sample contains.
                                        countPFOSPFOASamples = countPFOSPFOASamples + 1
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If

                If drilling.DrillingLevels IsNot Nothing Then
                    Dim drillingLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel
                    Dim i2 As Integer
                    For i2 = 0 To drilling.DrillingLevels.Length - 1
                        drillingLevel = drilling.DrillingLevels(i2)
                        countDrillingLevels = countDrillingLevels + 1
                        If drillingLevel.BarcodeSamples IsNot Nothing Then
                            Dim barcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample
                            Dim i3 As Integer
                            For i3 = 0 To drillingLevel.BarcodeSamples.Length - 1
                                barcodeSample = drillingLevel.BarcodeSamples(i3)
                                countSoilSamples = countSoilSamples + 1
                            Next
                        End If

                        ' A test trench is counted once per drilling level whose TestTrench is
                        ' set, even if it has no barcode samples.
                        If drillingLevel.TestTrench IsNot Nothing Then
                            countTestTrenches = countTestTrenches + 1
                            If drillingLevel.TestTrench.BarcodeSamples IsNot Nothing Then
                                Dim barcodeSample As B2B6DataProjectSIKB2000DrillingDrillingLevelTestTrenchBarcodeSample
                                Dim i3 As Integer
                                For i3 = 0 To drillingLevel.TestTrench.BarcodeSamples.Length - 1
                                    barcodeSample = drillingLevel.TestTrench.BarcodeSamples(i3)
                                    countTestpitSamples = countTestpitSamples + 1
                                Next
                            End If
                        End If
                    Next
                End If

            Next
        End If

        ' Every other count is gathered inside the drilling loop, so all of them are zero when
        ' there are no drillings. The whole block, title included, is then skipped; each sub-row
        ' is shown only when its own count is above zero.
        If countDrillings > 0 Then
            AddTitel([Shared].StringDecryptor.DecodeString(1261223112))
            AddRegel(Resources.StringDecoder2.Decode(1261223132), 1)
            AddAantal(countDrillings)
            If countpeilbuis > 0 Then
                AddRegel([Shared].StringDecoder2.DecodeString(490694943), 1)
                AddAantal(countpeilbuis)
            End If
            If countGroundwaterSamples > 0 Then
                AddRegel(Resources.CharTable.Decrypt(1261223104), 1)
                AddAantal(countGroundwaterSamples)
            End If
            If countPFOSPFOASamples > 0 Then
                AddRegel([Shared].StringDecoder2.DecodeString(490694942), 1)
                AddAantal(countPFOSPFOASamples)
            End If
            If countDrillingLevels > 0 Then
                AddRegel(Resources.StringDecoder.GetString(1261223139), 1)
                AddAantal(countDrillingLevels)
            End If
            If countSoilSamples > 0 Then
                AddRegel(Resources.StringDecoder2.Decode(1261223135), 1)
                AddAantal(countSoilSamples)
            End If
            If countTestTrenches > 0 Then
                AddRegel([Shared].StringDecoder.Decode(490694954), 1)
                AddAantal(countTestTrenches)
            End If
            If countTestpitSamples > 0 Then
                AddRegel([Shared].StringDecryptor.DecodeString(1261223115), 1)
                AddAantal(countTestpitSamples)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The count equals the array length when WaterBottomTraverseProfiles is set, and 0 when it is
    ''' Nothing; the section is added only for a count above zero.
    ''' </summary>
    Private Sub Oeverlinietracering()
        Dim CountTraverse As Integer
        Dim traverses() As B2B6DataProjectWaterBottomTraverseProfile
        Dim i As Integer
        Dim traverse As B2B6DataProjectWaterBottomTraverseProfile

        CountTraverse = 0
        If curProject.WaterBottomTraverseProfiles IsNot Nothing Then
            traverses = curProject.WaterBottomTraverseProfiles
            For i = 0 To traverses.Length - 1
                traverse = traverses(i)
                CountTraverse = CountTraverse + 1
            Next

        End If

        If CountTraverse > 0 Then
            AddTitel([Shared].StringDecoder.Decode(490694949))
            AddRegel(Resources.StringDecoder.GetString(1261223138), 1)
            AddAantal(CountTraverse)
        End If

    End Sub

    ''' <summary>
    ''' Counts volume measurements and the individual measurings under them. The measurings row is
    ''' shown only inside the volume block, so it never appears without its title.
    ''' </summary>
    Private Sub GrondverzetMetingen()
        Dim countVolumeMeting As Integer
        Dim volumeMetingen() As B2B6DataProjectGroundworkVolumeMeasurement
        Dim i As Integer
        Dim volumeMeting As B2B6DataProjectGroundworkVolumeMeasurement
        Dim countMeasurings As Integer
        Dim measurings() As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring
        Dim n As Integer
        Dim measuring As B2B6DataProjectGroundworkVolumeMeasurementIndividualMeasuring

        countVolumeMeting = 0
        countMeasurings = 0
        If curProject.GroundworkVolumeMeasurements IsNot Nothing Then
            volumeMetingen = curProject.GroundworkVolumeMeasurements
            For i = 0 To volumeMetingen.Length - 1
                volumeMeting = volumeMetingen(i)
                countVolumeMeting = countVolumeMeting + 1
                If volumeMeting.IndividualMeasurings IsNot Nothing Then
                    measurings = volumeMeting.IndividualMeasurings
                    For n = 0 To measurings.Length - 1
                        measuring = measurings(n)
                        countMeasurings = countMeasurings + 1
                    Next
                End If
            Next
        End If

        If countVolumeMeting > 0 Then
            AddTitel([Shared].StringDecryptor.DecodeString(1261223114))
            AddRegel(Resources.StringDecoder2.Decode(1261223134), 1)
            AddAantal(countVolumeMeting)
            If countMeasurings > 0 Then
                AddRegel([Shared].StringDecoder3.DecodeString(490695161), 1)
                AddAantal(countMeasurings)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-level count for level lists and their individual measurings. The title and first
    ''' row need at least one list; the measurings row also needs a measuring count above zero.
    ''' </summary>
    Private Sub Peilmeting()
        Dim countLevelList As Integer
        Dim levellists() As B2B6DataProjectLevelList
        Dim i As Integer
        Dim levellist As B2B6DataProjectLevelList
        Dim countMeasurings As Integer
        Dim measurings() As B2B6DataProjectLevelListIndividualMeasuring
        Dim i2 As Integer
        Dim measuring As B2B6DataProjectLevelListIndividualMeasuring

        countLevelList = 0
        countMeasurings = 0
        If curProject.LevelLists IsNot Nothing Then
            levellists = curProject.LevelLists
            For i = 0 To levellists.Length - 1
                levellist = levellists(i)
                countLevelList = countLevelList + 1
                If levellist.IndividualMeasurings IsNot Nothing Then
                    measurings = levellist.IndividualMeasurings
                    For i2 = 0 To measurings.Length - 1
                        measuring = measurings(i2)

                        countMeasurings = countMeasurings + 1
                    Next
                End If
            Next

        End If

        If countLevelList > 0 Then
            AddTitel(Resources.StringDecoder3.GetString(1261223110))
            AddRegel([Shared].StringDecoder3.DecodeString(490695160), 1)
            AddAantal(countLevelList)
            If countMeasurings > 0 Then
                AddRegel([Shared].StringDecoder.Decode(490694948), 1)
                AddAantal(countMeasurings)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Reads SharedState.myB2B6Data rather than curProject, so this count is the same whichever
    ''' project the form shows.
    ''' </summary>
    Private Sub Hoogtereferentie()
        Dim countHeightReferencePoint As Integer
        Dim heightReferencePoints() As B2B6DataHeightReferencePoint
        Dim i As Integer
        Dim heightReferencePoint As B2B6DataHeightReferencePoint

        countHeightReferencePoint = 0
        If SharedState.myB2B6Data.HeightReferencePoints IsNot Nothing Then
            heightReferencePoints = SharedState.myB2B6Data.HeightReferencePoints
            For i = 0 To heightReferencePoints.Length - 1
                heightReferencePoint = heightReferencePoints(i)
                countHeightReferencePoint = countHeightReferencePoint + 1
            Next

        End If

        If countHeightReferencePoint > 0 Then
            AddTitel([Shared].StringDecoder2.DecodeString(490694937))
            AddRegel(Resources.CharTable.Decrypt(1261223107), 1)
            AddAantal(countHeightReferencePoint)
        End If
    End Sub


    ''' <summary>
    ''' Counts GPS series and the measuring points inside them. Series with a Nothing point array
    ''' add to the series count only.
    ''' </summary>
    Private Sub GPSMetingen()
        Dim countGPSMeting As Integer
        Dim gpsSeries() As B2B6DataProjectGPSSeriesMeasurement
        Dim i As Integer
        Dim GPSMeting As B2B6DataProjectGPSSeriesMeasurement
        Dim countGPSMeetpunt As Integer
        Dim GPSMeetpunten() As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint
        Dim n As Integer
        Dim GPSMeetpunt As B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint

        countGPSMeting = 0
        countGPSMeetpunt = 0

        If curProject.GPSSeriesMeasurements IsNot Nothing Then
            gpsSeries = curProject.GPSSeriesMeasurements
            For i = 0 To gpsSeries.Length - 1
                GPSMeting = gpsSeries(i)
                countGPSMeting = countGPSMeting + 1
                If GPSMeting.GPSMeasuringPoints IsNot Nothing Then
                    GPSMeetpunten = GPSMeting.GPSMeasuringPoints
                    For n = 0 To GPSMeetpunten.Length - 1
                        GPSMeetpunt = GPSMeetpunten(n)
                        countGPSMeetpunt = countGPSMeetpunt + 1
                    Next
                End If
            Next
        End If

        If countGPSMeting > 0 Then
            AddTitel(Resources.CharTable.Decrypt(1261223106))
            AddRegel([Shared].StringDecoder2.DecodeString(490694936), 1)
            AddAantal(countGPSMeting)
            If countGPSMeetpunt > 0 Then
                AddRegel([Shared].StringDecryptor.DecodeString(1261223125), 1)
                AddAantal(countGPSMeetpunt)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Like the height reference points, these come from SharedState.myB2B6Data, not from the
    ''' current project.
    ''' </summary>
    Private Sub GPSIjkpunten()
        Dim countGPSCalibrationPoint As Integer
        Dim gpsCalibrationPoints() As B2B6DataGPSCalibrationPoint
        Dim i As Integer
        Dim gpsCalibrationPoint As B2B6DataGPSCalibrationPoint

        countGPSCalibrationPoint = 0

        If SharedState.myB2B6Data.GPSCalibrationPoints IsNot Nothing Then
            gpsCalibrationPoints = SharedState.myB2B6Data.GPSCalibrationPoints
            For i = 0 To gpsCalibrationPoints.Length - 1
                gpsCalibrationPoint = gpsCalibrationPoints(i)
                countGPSCalibrationPoint = countGPSCalibrationPoint + 1
            Next
        End If

        If countGPSCalibrationPoint > 0 Then
            AddTitel(Resources.StringDecoder3.GetString(1261223105))
            AddRegel([Shared].StringDecoder3.DecodeString(490695163), 1)
            AddAantal(countGPSCalibrationPoint)
        End If

    End Sub

    Private Sub Debiet()
        ' UBound of 0 means AddLabel never ran, so none of the authorised sections added a row. In
        ' that case a title and two fixed rows are shown instead of an empty panel.
        If UBound(lblRegel) = 0 Then
            AddTitel(Resources.StringDecoder2.Decode(1261223129))
            AddRegel([Shared].StringDecryptor.DecodeString(1261223124), 1)
            AddRegel([Shared].StringDecoder3.DecodeString(490695162), 1)
        End If

    End Sub


End Class
End Namespace

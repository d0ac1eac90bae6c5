Imports System
Imports System.Data
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Xml.Serialization
Imports System.Net.Sockets
Imports Microsoft.WindowsCE.Forms
Imports System.Drawing.Color
Imports System.Math
Imports EASendMailCF20
Imports System.Runtime.InteropServices
Imports EvraNo


Namespace [Shared]
Partial Module DrillingHelpers

#Region "Calculating"

    ''' <summary>
    ''' Gives a sample a class from 1 to 3. The scaled value from ComputeScaledValue is tested
    ''' first, and the ratio percent of strFirst over strArea only if that test fails. Example: the
    ''' scaled value is 2, strFirst is 3 and strArea is 50, so the percent is 6 and the result is 2.
    ''' With a scaled value of 7 the result is 3, whatever the percent is.
    ''' </summary>
    Private Function ClassifySample(ByVal strFirst As String, ByVal strSecond As String, ByVal strArea As String, ByVal strType As String) As Int32

        Dim intReturn As Int32 = 0

        ' A result that matches the decoded marker counts as zero, so a value that can't be
        ' computed can never push the class to 3.
        Dim strScaledValue As String = ComputeScaledValue(strFirst, strSecond, strArea, strType)
        Dim dblScaledValue As Double
        If strScaledValue = Resources.StringDecoder.GetString(1261222976) Then
            dblScaledValue = 0
        Else
            dblScaledValue = ParseNumber(strScaledValue, -1)
        End If

        Dim strRatioPercent As String = ComputeRatioPercent(strFirst, strArea)
        Dim dblRatioPercent As Double
        If strRatioPercent = Resources.StringDecoder2.Decode(1261222983) Then
            dblRatioPercent = 0
        Else
            dblRatioPercent = ParseNumber(strRatioPercent, -1)
        End If

        ' The order of these tests sets the priority. Class 3 wins over class 2, and each test
        ' needs a value strictly above 5, so exactly 5 still gives class 1.
        If dblScaledValue > 5 Then
            intReturn = 3
        ElseIf dblRatioPercent > 5 Then
            intReturn = 2
        Else
            intReturn = 1
        End If

        Return intReturn

    End Function

    ''' <summary>
    ''' Returns strValue as a percentage of strArea, or the decoded default string when the result
    ''' can't be computed. Example: a value of 2 and an area of 40 give 2 / 40 * 100, so "5". The
    ''' raw double is passed to CStr, so nothing is rounded here.
    ''' </summary>
    Private Function ComputePercentage(ByVal strValue As String, ByVal strArea As String) As String

        Dim strInfo As String = [Shared].StringDecoder3.DecodeString(490695052)

        ' Each input that matches its marker becomes 0 before it is parsed. Only the string checks
        ' further down decide whether a result is produced.
        Dim dblValue As Double
        If strValue = Resources.StringDecoder2.Decode(1261222983) Then
            dblValue = 0
        Else
            dblValue = ParseNumber(strValue, -1)
        End If

        Dim dblArea As Double
        If strArea = [Shared].StringDecoder.Decode(490695054) Then
            dblArea = 0
        Else
            dblArea = ParseNumber(strArea, -1)
        End If

        ' The division needs a non-zero area. When the area parses to 0, or either string matches
        ' its marker, strInfo keeps its default value rather than dividing by zero.
        If strValue <> [Shared].StringDecryptor.DecodeString(1261222979) And strArea <> Resources.StringDecoder.GetString(1261222976) And dblArea <> 0 Then
            strInfo = CStr(dblValue / dblArea * 100)
        End If

        Return strInfo

    End Function

    ''' <summary>
    ''' Works like ComputePercentage: strValue / strArea * 100, or the decoded default.
    ''' ClassifySample, ResolveCombinedValue and ResolveFirstValue all use it as their ratio step.
    ''' </summary>
    Private Function ComputeRatioPercent(ByVal strValue As String, ByVal strArea As String) As String

        Dim strInfo As String = [Shared].StringDecoder.Decode(490695054)

        Dim dblB1 As Double
        If strValue = [Shared].StringDecoder3.DecodeString(490695052) Then
            dblB1 = 0
        Else
            dblB1 = ParseNumber(strValue, -1)
        End If

        Dim dblArea As Double
        If strArea = [Shared].StringDecoder2.DecodeString(490695055) Then
            dblArea = 0
        Else
            dblArea = ParseNumber(strArea, -1)
        End If

        ' The decoded default is kept when either input matches a marker or the area is 0.
        If strValue <> Resources.StringDecoder3.GetString(1261222982) And strArea <> Resources.CharTable.Decrypt(1261222980) And dblArea <> 0 Then
            strInfo = CStr(dblB1 / dblArea * 100)
        End If

        Return strInfo

    End Function

    ''' <summary>
    ''' Works the same way as ComputeRatioPercent. ComputeScaledValue calls it with the second
    ''' input, and that result is preferred before any fallback is used.
    ''' </summary>
    Private Function ComputeUpperPercent(ByVal strValue As String, ByVal strArea As String) As String

        Dim strInfo As String = [Shared].StringDecoder2.DecodeString(490695055)

        Dim dblB, dblArea As Double
        If strValue = [Shared].StringDecoder.Decode(490695054) Then
            dblB = 0
        Else
            dblB = ParseNumber(strValue, -1)
        End If

        If strArea = [Shared].StringDecryptor.DecodeString(1261222979) Then
            dblArea = 0
        Else
            dblArea = ParseNumber(strArea, -1)
        End If

        If strValue <> Resources.StringDecoder.GetString(1261222976) And strArea <> Resources.StringDecoder2.Decode(1261222983) And dblArea <> 0 Then
            strInfo = CStr(dblB / dblArea * 100)
        End If

        Return strInfo

    End Function

    ''' <summary>
    ''' Returns the percentage of strFirst over strArea. When strFirst matches the marker, it
    ''' returns twice the ratio percent of strSecond instead. Example: strFirst is the marker,
    ''' strSecond is 4 and strArea is 80, so 4 / 80 * 100 = 5 and the result is "10".
    ''' </summary>
    Private Function ResolveCombinedValue(ByVal strFirst As String, ByVal strSecond As String, ByVal strArea As String) As String

        Dim strInfo As String = [Shared].StringDecryptor.DecodeString(1261222979)

        Dim strSpecified As String = ComputePercentage(strFirst, strArea)

        Dim dblB2 As Double

        If strSpecified = Resources.StringDecoder3.GetString(1261222982) Then
            dblB2 = 0
        Else
            dblB2 = ParseNumber(strSpecified, -1)
        End If

        Dim dblBasisPercent As Double

        Dim strBasisSpecified As String = ComputeRatioPercent(strSecond, strArea)

        If strBasisSpecified = Resources.StringDecoder2.Decode(1261222983) Then
            dblBasisPercent = 0
        Else
            dblBasisPercent = ParseNumber(strBasisSpecified, -1)
        End If

        ' The formatted percentage string is returned as it is here. The parsed dblB2 does not
        ' affect the result.
        strInfo = strSpecified

        ' The fallback depends on the raw strFirst, not on whether ComputePercentage managed to
        ' produce a number.
        If strFirst = Resources.StringDecoder3.GetString(1261222982) Then
            strInfo = CStr(dblBasisPercent * 2)
        End If

        Return strInfo

    End Function

    ''' <summary>
    ''' Returns the ratio percent of strValue over strArea. A numeric result is parsed and passed
    ''' back through CStr, so its text comes out in the same form CStr produces. A result that
    ''' matches the marker is returned unchanged.
    ''' </summary>
    Private Function ResolveFirstValue(ByVal strValue As String, ByVal strArea As String) As String

        Dim strResult As String = Resources.StringDecoder3.GetString(1261222982)

        Dim strRatio As String = ComputeRatioPercent(strValue, strArea)

        Dim dblRatio As Double

        If strRatio = [Shared].StringDecryptor.DecodeString(1261222979) Then
            dblRatio = 0
        Else
            dblRatio = ParseNumber(strRatio, -1)
        End If

        strResult = strRatio

        ' Only a result that differs from the marker is rewritten as text. Otherwise strResult
        ' keeps the string from ComputeRatioPercent.
        If strRatio <> Resources.StringDecoder2.Decode(1261222983) Then
            strResult = CStr(dblRatio)
        End If

        Return strResult

    End Function

    ''' <summary>
    ''' Combines three inputs. The upper percent of strSecond over strArea, the numeric strType, and
    ''' the first-value ratio of strFirst over strArea together give one scaled value.
    ''' </summary>
    Private Function ComputeScaledValue(ByVal strFirst As String, ByVal strSecond As String, ByVal strArea As String, ByVal strType As String) As String

        Dim strScaled As String = Resources.StringDecoder.GetString(1261222976)

        Dim strUpperPercent As String = ComputeUpperPercent(strSecond, strArea)
        Dim dblUpperPercent As Double
        If strUpperPercent = Resources.CharTable.Decrypt(1261222980) Then
            dblUpperPercent = 0
        Else
            dblUpperPercent = ParseNumber(strUpperPercent, -1)
        End If

        Dim dblType As Double
        ' strType must be parsed before the branch below, because the threshold test compares the
        ' parsed number and not the string.
        If strType = [Shared].StringDecoder.Decode(490695054) Then
            dblType = 0
        Else
            dblType = ParseNumber(strType, -1)
        End If

        Dim strFirstValue As String = ResolveFirstValue(strFirst, strArea)
        Dim dblFirstValue As Double
        If strFirstValue = Resources.StringDecoder.GetString(1261222976) Then
            dblFirstValue = 0
        Else
            dblFirstValue = ParseNumber(strFirstValue, -1)
        End If

        ' This is the result when strType matches the marker. The type test is skipped and the
        ' upper percent is passed through unchanged.
        strScaled = strUpperPercent

        If strType <> [Shared].StringDecryptor.DecodeString(1261222979) Then
            ' A type below 40 always gives "0", whatever the percentages are. At exactly 40 the
            ' percent-based branch is used.
            If dblType < 40 Then
                strScaled = "0"
            Else
                ' When the upper percent could not be computed, a quarter of the first-value ratio
                ' is used instead. Example: type 50, strFirst 10 and strArea 50 give a ratio of
                ' 20, so the result is "5".
                If strUpperPercent = [Shared].StringDecoder.Decode(490695054) Then
                    strScaled = CStr(dblFirstValue / 4)
                Else
                    strScaled = strUpperPercent
                End If
            End If
        End If

        Return strScaled

    End Function

    ''' <summary>
    ''' Divides two numeric strings and rounds the quotient half-up to two decimals. Example: 1 and
    ''' 3 give "0.33".
    ''' </summary>
    Public Function FormatQuotient(ByVal strNumerator As String, ByVal strDenominator As String) As String

        Dim strInfo As String = Resources.StringDecoder2.Decode(1261222983)

        Dim dblNumerator As Double = ParseNumber(strNumerator, -1)

        Dim dblDenominator As Double = ParseNumber(strDenominator, -1)

        ' If either input matches its marker, the default is returned at once, even though both
        ' strings have already been parsed.
        If strNumerator = Resources.CharTable.Decrypt(1261222980) Or strDenominator = [Shared].StringDecoder3.DecodeString(490695052) Then
            Return strInfo
        End If

        ' A zero numerator or denominator keeps the default instead of giving "0" or dividing by
        ' zero. Negative values still produce a quotient.
        If dblNumerator <> 0 And dblDenominator <> 0 Then
            strInfo = CStr(RoundHalfUp(dblNumerator / dblDenominator, 2))
        End If

        Return strInfo

    End Function

    ''' <summary>
    ''' Multiplies two numeric strings and rounds the product by its size. Products below 100 keep
    ''' one decimal: 4.25 × 10 gives "42.5". Larger products are rounded half-up to a whole number:
    ''' 12.5 × 9 = 112.5 gives "113".
    ''' </summary>
    Public Function FormatProductValue(ByVal strFirst As String, ByVal strSecond As String) As String

        Dim strInfo As String = [Shared].StringDecoder3.DecodeString(490695052)

        Dim dblFirst As Double = 0
        If strFirst <> Resources.StringDecoder2.Decode(1261222983) Then
            dblFirst = ParseNumber(strFirst, -1)
        End If

        Dim dblSecond As Double = 0
        If strSecond <> Resources.CharTable.Decrypt(1261222980) Then
            dblSecond = ParseNumber(strSecond, -1)
        End If

        ' A product must be strictly positive to be formatted. A zero or negative product, or a
        ' marker in either input, returns the default.
        If strFirst <> Resources.StringDecoder.GetString(1261222976) And strSecond <> Resources.StringDecoder2.Decode(1261222983) Then
            Dim dblProduct As Double = dblFirst * dblSecond
            If dblProduct > 0 Then
                If dblProduct < 100 Then
                    strInfo = CStr(RoundHalfUp(dblProduct, 1))
                Else
                    strInfo = CStr(RoundHalfUp(dblProduct, 0))
                End If
            End If
        End If

        Return strInfo

    End Function

#End Region

    ''' <summary>
    ''' Adds up AverageHeight times SurfaceArea over all subsections of the batch form and formats
    ''' the total the same way FormatProductValue does. Example: 0.5 × 40 + 1.2 × 10 = 32 gives
    ''' "32".
    ''' </summary>
    Public Function GetBatchVolumeText(ByVal bf As B2B6DataProjectSIKB1000BatchForm) As String

        Dim strInfo As String = Resources.CharTable.Decrypt(1261222980)

        Dim dblTotalVolume As Double = 0
        ' When BatchSubSections is Nothing, the loop is skipped and the total stays 0, so the
        ' zero-total text is returned.
        If bf.BatchSubSections IsNot Nothing Then
            For Each bss In bf.BatchSubSections
                Dim dblAverageHeight As Double = ParseNumber(bss.AverageHeight, -1)
                Dim dblSurfaceArea As Double = ParseNumber(bss.SurfaceArea, -1)
                dblTotalVolume += dblAverageHeight * dblSurfaceArea
            Next
        End If

        ' Negative totals are also below 100, so they take the one-decimal branch.
        If dblTotalVolume < 100 Then
            strInfo = CStr(RoundHalfUp(dblTotalVolume, 1))
        Else
            strInfo = CStr(RoundHalfUp(dblTotalVolume, 0))
        End If

        ' This check runs after the rounding and replaces its text whenever the unrounded sum is
        ' exactly 0.
        If dblTotalVolume = 0 Then
            strInfo = [Shared].StringDecryptor.DecodeString(1261222979)
        End If

        Return strInfo

    End Function

    ''' <summary>
    ''' Looks up a display label and returns its field tag. This is the reverse of
    ''' TranslateFieldToLabel, but it uses the table from BuildMethodTable. If nothing matches, it
    ''' returns a decoded default.
    ''' </summary>
    Public Function TranslateLabelToField(ByVal strLabel As String) As String

        Dim strInfo As String = [Shared].StringDecoder2.DecodeString(490695235)

        Dim ss As Int32

        Dim strB2(,) As String = BuildMethodTable()

        ' Column 0 of the table is skipped, and the first match wins. A label that appears twice
        ' therefore always maps to its lower-numbered column.
        For ss = 1 To UBound(strB2, 2)
            If strB2(1, ss) = strLabel Then
                Return strB2(0, ss)
            End If
        Next ss

        Return strInfo

    End Function

#Region "File Creation"

    ''' <summary>
    ''' Builds the whole report as one text string: a header with the sampletaker, the last save
    ''' time and the number of changes, then one block for each plan change, then closing text. The
    ''' string is shown in a modal, auto-scrolling frm0Info window with font size 8.
    ''' </summary>
    Public Sub ShowBatchPlanReport(ByVal bp As B2B6DataProjectSIKB1000BatchPlan)

        ' The wait cursor covers the time spent building the text. It is put back to the default
        ' only after the dialog closes, because ShowDialog blocks until then.
        Cursor.Current = Cursors.WaitCursor

        Dim strInfo As String = Resources.CharTable.Decrypt(1261222980)
        strInfo &= Resources.StringDecoder.GetString(1261223811)
        strInfo &= [Shared].StringDecoder.Decode(490695233) & bp.Sampletaker1
        ' The save time goes through ParseDateSafe and FormatCompactDate with a decoded format.
        ' The change time below goes through the same two calls with a different decoded format.
        strInfo &= [Shared].StringDecryptor.DecodeString(1261223885) & FormatCompactDate(ParseDateSafe(bp.LastSaveDateTime), [Shared].StringDecryptor.DecodeString(1261223128))
        strInfo &= Resources.StringDecoder3.GetString(1261223812) & CountPlanChanges(bp)
        strInfo &= [Shared].StringDecryptor.DecodeString(1261223884)

        ' If PlanChanges is Nothing, no change blocks are written. CountPlanChanges gives 0 in the
        ' same case, so the header and the body agree.
        If bp.PlanChanges IsNot Nothing Then
            For Each bpc As B2B6DataProjectSIKB1000BatchPlanChange In bp.PlanChanges

                strInfo &= Resources.CharTable.Decrypt(1261223828)
                strInfo &= [Shared].StringDecoder2.DecodeString(490695117) & bpc.ID & Resources.StringDecoder3.GetString(1261223126) & FormatCompactDate(ParseDateSafe(bpc.ChangeDateTime), [Shared].StringDecoder.Decode(490694732))
                strInfo &= Resources.CharTable.Decrypt(1261223831) & bpc.Sampletaker1
                ' The changed tag is stored as a field tag and is shown through
                ' TranslateFieldToLabel. A tag that is not in the table shows the decoded default
                ' instead.
                strInfo &= [Shared].StringDecoder3.DecodeString(490695275) & TranslateFieldToLabel(bpc.ChangedTag)
                strInfo &= Resources.StringDecoder2.Decode(1261223853) & bpc.OldValue
                strInfo &= [Shared].StringDecoder.Decode(490695232) & bpc.NewValue

            Next
        End If
        strInfo &= [Shared].StringDecryptor.DecodeString(1261223887)
        strInfo &= Resources.StringDecoder2.Decode(1261222927)

        strInfo &= [Shared].StringDecryptor.DecodeString(1261223886)
        strInfo &= Resources.StringDecoder2.Decode(1261223855)
        strInfo &= [Shared].StringDecryptor.DecodeString(1261223881)

        ' Using disposes the form once the modal dialog returns, whether it was closed normally or
        ' not.
        Using frmI As New frm0Info
            frmI.Text = Resources.StringDecoder2.Decode(1261223854)
            frmI.blnAutoscroll = True
            frmI.intFontsize = 8
            frmI.strInfoText = strInfo
            frmI.ShowDialog()
        End Using

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Counts the plan changes by enumerating them, which works for any enumerable PlanChanges
    ''' collection. It returns 0 when the collection is Nothing.
    ''' </summary>
    Private Function CountPlanChanges(ByVal bp As B2B6DataProjectSIKB1000BatchPlan) As Int32

        Dim intReturn As Int32 = 0

        If bp.PlanChanges IsNot Nothing Then
            For Each bpc As B2B6DataProjectSIKB1000BatchPlanChange In bp.PlanChanges
                intReturn += 1
            Next
        End If

        Return intReturn

    End Function

    ''' <summary>
    ''' Forward lookup from a field tag to its label in BuildFieldLabelTable. Row 0 holds the tags,
    ''' row 1 the labels, and columns 1 to 20 are searched in order.
    ''' </summary>
    Private Function TranslateFieldToLabel(ByVal strField As String) As String

        Dim strInfo As String = Resources.StringDecoder.GetString(1261222976)

        ' The starting value of 1 is overwritten by the For loop, so the loop bounds alone decide
        ' which columns are searched.
        Dim ss As Int32 = 1

        Dim strB2(,) As String = BuildFieldLabelTable()

        For ss = 1 To UBound(strB2, 2)
            If strB2(0, ss) = strField Then
                Return strB2(1, ss)
            End If
        Next ss

        Return strInfo

    End Function

    ''' <summary>
    ''' Builds a 2 × 21 array. Entries (0, n) hold the field tags and entries (1, n) hold their
    ''' labels for n from 1 to 20. Column 0 is left as Nothing and the lookups never read it.
    ''' </summary>
    Private Function BuildFieldLabelTable() As String(,)

        ' Dim strType(1, 20) gives indexes 0 to 1 by 0 to 20, because Visual Basic array bounds
        ' are upper bounds. UBound(strType, 2) is therefore 20 in the lookups.
        Dim strType(1, 20) As String

        strType(0, 1) = [Shared].StringDecoder2.DecodeString(490695234)
        strType(1, 1) = Resources.StringDecoder2.Decode(1261223662)
        strType(0, 2) = Resources.StringDecoder3.GetString(1261223815)
        strType(1, 2) = [Shared].StringDecoder.Decode(490695235)
        strType(0, 3) = Resources.CharTable.Decrypt(1261223830)
        strType(1, 3) = [Shared].StringDecryptor.DecodeString(1261223880)
        strType(0, 4) = [Shared].StringDecoder3.DecodeString(490695274)
        strType(1, 4) = Resources.StringDecoder.GetString(1261223810)
        strType(0, 5) = [Shared].StringDecoder2.DecodeString(490695261)
        strType(1, 5) = Resources.StringDecoder2.Decode(1261223849)
        strType(0, 6) = Resources.StringDecoder3.GetString(1261223814)
        strType(1, 6) = [Shared].StringDecoder.Decode(490695234)
        strType(0, 7) = Resources.CharTable.Decrypt(1261223336)
        strType(1, 7) = [Shared].StringDecryptor.DecodeString(1261223883)
        strType(0, 8) = [Shared].StringDecoder3.DecodeString(490695269)
        strType(1, 8) = Resources.StringDecoder.GetString(1261223821)
        strType(0, 9) = [Shared].StringDecryptor.DecodeString(1261223882)
        strType(1, 9) = [Shared].StringDecoder.Decode(490695261)
        strType(0, 10) = Resources.StringDecoder2.Decode(1261223848)
        strType(1, 10) = Resources.StringDecoder.GetString(1261223820)
        strType(0, 11) = [Shared].StringDecryptor.DecodeString(1261223893)
        strType(1, 11) = [Shared].StringDecoder.Decode(490695260)
        strType(0, 12) = Resources.StringDecoder2.Decode(1261223348)
        strType(1, 12) = Resources.StringDecoder.GetString(1261223823)
        strType(0, 13) = [Shared].StringDecryptor.DecodeString(1261223892)
        strType(1, 13) = [Shared].StringDecoder.Decode(490695263)
        strType(0, 14) = Resources.StringDecoder2.Decode(1261223851)
        strType(1, 14) = Resources.StringDecoder.GetString(1261223822)
        strType(0, 15) = [Shared].StringDecryptor.DecodeString(1261223326)
        strType(1, 15) = [Shared].StringDecoder.Decode(490695262)
        strType(0, 16) = Resources.StringDecoder2.Decode(1261223850)
        strType(1, 16) = Resources.StringDecoder.GetString(1261223817)
        strType(0, 17) = [Shared].StringDecryptor.DecodeString(1261223895)
        strType(1, 17) = [Shared].StringDecoder.Decode(490695257)
        strType(0, 18) = Resources.StringDecoder2.Decode(1261223861)
        strType(1, 18) = Resources.StringDecoder.GetString(1261223816)
        strType(0, 19) = [Shared].StringDecryptor.DecodeString(1261223473)
        strType(1, 19) = [Shared].StringDecoder.Decode(490694771)
        strType(0, 20) = Resources.StringDecoder2.Decode(1261223860)
        strType(1, 20) = Resources.StringDecoder.GetString(1261223819)

        ' A new array is built on every call, so every lookup in TranslateFieldToLabel fills the
        ' table again.
        Return strType

    End Function


#End Region

End Module
End Namespace

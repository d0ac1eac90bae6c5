Imports EASendMailCF20
Imports GpsToolsNET
Imports System.Windows.Forms
Imports System.Text

Namespace [Shared]
Partial Module DrillingHelpers

    Public Function ResetResultLabels(ByVal labels() As System.Windows.Forms.Label) As Label()

        Dim total As Double = 0

        ' Indices 2, 6, 10, 14, 18 and 22 are the row*4-2 labels of rows 1 to 6, so the total
        ' covers exactly six rows whatever the array length; the array must therefore hold at
        ' least 27 labels.
        For index As Integer = 2 To 22 Step 4
            total = total + ParseNumber(labels(index).Text, -1)
        Next
        ' Label 26 receives the total's text, then is swapped for a fixed replacement when it
        ' equals one particular value; the same array is returned, so callers see the change in
        ' place.
        labels(26).Text = ExtractIdentifier(total)
        If labels(26).Text = StringDecoder3.DecodeString(490695042) Then
            labels(26).Text = StringDecoder2.DecodeString(490695055)
        End If

        Return labels

    End Function

    ''' <summary>
    ''' Makes three passes over the filled rows and writes only into each row's row*4 label; the
    ''' last pass runs for every code and overwrites earlier writes, so pass order decides the final
    ''' text.
    ''' </summary>
    Public Function RenderRows(ByVal code As String, ByVal textBoxes() As System.Windows.Forms.TextBox, ByVal labels() As System.Windows.Forms.Label) As System.Windows.Forms.Label()
        Dim rowCount As Integer
        Dim row As Integer
        Dim ratio As Double

        Dim result() As Label


        result = labels
        ' Rows are 1-based: row r reads text boxes r*3-2, r*3-1 and r*3 and labels r*4-3 to r*4,
        ' so row 2 uses boxes 4 to 6 and labels 5 to 8.
        rowCount = CountFilledRows(textBoxes)

        If code = StringDecoder2.DecodeString(490695595) Or code = StringDecoder.Decode(490694779) Or code = StringDecoder.Decode(490695246) Or code = StringDecoder.Decode(490695600) Or code = StringDecoder.Decode(490695082) Then

            For row = 1 To rowCount

                If HasMatchingEntry(row, textBoxes) = True And HasMissingValue(row, textBoxes) = True Then

                    ratio = CalculateRootRatio(code, row, textBoxes, labels)


                    ' CalculateRootRatio returns 0 both for skipped codes and for sentinel inputs,
                    ' so any non-positive ratio falls back to fixed text instead of a number.
                    If ratio > 0 Then

                        ' The label joins two pieces of the ratio, ExtractIdentifier and
                        ' ExtractSegment with 2, using SharedState.Rds as the separator.
                        labels(row * 4 - 0).Text = ExtractIdentifier(ratio) & SharedState.Rds & ExtractSegment(ratio, 2)
                    Else
                        labels(row * 4 - 0).Text = StringDecoder.Decode(490695054)
                    End If

                    ' Checked after the ratio write, so a matching row*4-2 label always replaces
                    ' whatever was just written.
                    If labels(row * 4 - 2).Text = StringDecoder.Decode(490695066) Then
                        labels(row * 4 - 0).Text = Resources.CharTable.Decrypt(1261223839)
                    End If

                Else

                    labels(row * 4 - 0).Text = StringDecryptor.DecodeString(1261222979)

                End If


            Next

        End If

        If code = Resources.CharTable.Decrypt(1261223838) Or code = Resources.StringDecoder.GetString(1261223004) Or code = Resources.StringDecoder.GetString(1261223332) Then

            For rowIndex As Integer = 1 To rowCount

                If HasMatchingEntry(rowIndex, textBoxes) = True And HasMissingValue(rowIndex, textBoxes) = True Then

                    labels(rowIndex * 4 - 0).Text = StringDecoder.Decode(490695254)

                Else


                    labels(rowIndex * 4 - 0).Text = Resources.StringDecoder2.Decode(1261222983)

                End If
            Next

        End If

        For rowNumber As Integer = 1 To rowCount

            If labels(rowNumber * 4 - 1).Text = Resources.CharTable.Decrypt(1261222997) Then

                labels(rowNumber * 4 - 0).Text = Resources.StringDecoder3.GetString(1261223820)

            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' Returns False only when the row's first two boxes form one of four fixed pairs; any other
    ''' combination, including empty text not in those pairs, counts as True.
    ''' </summary>
    Function HasMatchingEntry(ByVal row As Integer, ByVal textBoxes() As TextBox) As Boolean
        Dim result As Boolean

        result = True

        If ((textBoxes(row * 3 - 2).Text = Resources.StringDecoder2.Decode(1261222979)) And (textBoxes(row * 3 - 1).Text = StringDecoder.Decode(490695067))) Or (textBoxes(row * 3 - 2).Text = Resources.StringDecoder3.GetString(1261222996) And textBoxes(row * 3 - 1).Text = Resources.CharTable.Decrypt(1261222980)) Or _
           (textBoxes(row * 3 - 2).Text = StringDecoder2.DecodeString(490695055) And textBoxes(row * 3 - 1).Text = Resources.StringDecoder3.GetString(1261222996)) Or (textBoxes(row * 3 - 2).Text = StringDecoder3.DecodeString(490695052) And textBoxes(row * 3 - 1).Text = StringDecoder2.DecodeString(490695055)) Then
            result = False
        End If

        Return result
    End Function
    ''' <summary>
    ''' Only the row's third box is tested, and the result is False when it equals either of two
    ''' fixed values.
    ''' </summary>
    Function HasMissingValue(ByVal row As Integer, ByVal textBoxes() As TextBox) As Boolean
        Dim result As Boolean


        result = True

        If (textBoxes(row * 3 - 0).Text = StringDecoder3.DecodeString(490695042)) Or (textBoxes(row * 3 - 0).Text = StringDecoder2.DecodeString(490695055)) Then
            result = False
        End If
        Return result
    End Function
    Public Function CalculateRowValue(ByVal code As String, ByVal row As Integer, ByVal textBoxes() As System.Windows.Forms.TextBox, ByVal labels() As System.Windows.Forms.Label) As Integer

        Dim result As Integer
        Dim percentage As Double
        Dim share As Double
        Dim rounded As Double
        Dim half As Double

        ' When code equals this value the result keeps the Integer default of 0; otherwise it
        ' starts at 1, which is returned if no later branch matches.
        If code <> Resources.StringDecoder3.GetString(1261222982) Then
            result = 1
        End If

        If code = Resources.StringDecoder.GetString(1261223326) Or code = Resources.StringDecoder3.GetString(1261223811) Or code = Resources.StringDecoder3.GetString(1261223810) Or code = Resources.StringDecoder3.GetString(1261223933) Then

            percentage = ParseNumber(CalculatePercentage(labels(row * 4 - 3).Text, labels(25).Text), -1)

            If percentage > 0 Then
                ' Halving, rounding up with RoundUpToWhole and doubling again gives the next even
                ' number: 7.3 becomes 3.65, then 4, then 8.
                rounded = RoundUpToWhole(percentage / 2) * 2
                result = CInt(rounded)
            Else
                result = 0
            End If

        End If

        If code = Resources.StringDecoder.GetString(1261223830) Or code = Resources.StringDecoder3.GetString(1261223822) Or code = Resources.StringDecoder3.GetString(1261222995) Then

            If HasMatchingEntry(row, textBoxes) = True And HasMissingValue(row, textBoxes) = True Then
                ' CInt raises an exception if the row*4-1 label text is not numeric; rows failing
                ' either check keep the default of 1.
                result = CInt(labels(row * 4 - 1).Text) * CalculateFactor(code, row, textBoxes)
            End If

        End If

        If code = Resources.StringDecoder3.GetString(1261223821) Then

            share = ParseNumber(CalculatePercentage(labels(row * 4 - 3).Text, labels(25).Text), -1)

            If share > 0 Then
                ' This takes half of the share: 30 gives 15. CInt then rounds any fraction, with
                ' ties going to the even integer.
                half = share / 100 * 50
                result = CInt(half)
            Else
                result = 0
            End If

        End If

        Return result

    End Function
    Function CalculateFactor(ByVal code As String, ByVal row As Integer, ByVal textBoxes() As System.Windows.Forms.TextBox) As Integer
        Dim result As Integer
        Dim quantity As Double

        result = 1
        ' The quantity is parsed from the row's first two boxes, joined with a fixed text before
        ' and after them.
        quantity = ParseNumber(JoinParts(Resources.CharTable.Decrypt(1261222980), textBoxes(row * 3 - 2).Text, textBoxes(row * 3 - 1).Text, StringDecryptor.DecodeString(1261222979)), -1)

        If code = Resources.StringDecoder.GetString(1261223326) Or code = Resources.StringDecoder3.GetString(1261223811) Or code = Resources.StringDecoder3.GetString(1261223810) Or code = Resources.StringDecoder3.GetString(1261223933) Or code = Resources.StringDecoder3.GetString(1261223821) Then
            ' Counts the 0.5 steps in the quantity, rounded up by RoundUpToWhole: 2.5 gives 5 and
            ' 2.6 gives 6.
            result = CInt(RoundUpToWhole(quantity / 0.5))
        End If

        If code = Resources.CharTable.Decrypt(1261223838) Then
            If quantity <= 1 Then
                result = 1
            Else
                result = 2
            End If
        End If

        ' Checked last, so for these codes the factor is always 1 whatever the quantity.
        If code = StringDecoder2.DecodeString(490695237) Or code = StringDecoder.Decode(490695070) Then
            result = 1
        End If

        Return result
    End Function
    Function CalculateRootRatio(ByVal code As String, ByVal row As Integer, ByVal textBoxes() As System.Windows.Forms.TextBox, ByVal labels() As System.Windows.Forms.Label) As Double
        Dim result As Double

        result = 0

        If code = StringDecoder3.DecodeString(490695040) Or code = Resources.StringDecoder2.Decode(1261223340) Then
            If Not textBoxes(row * 3 - 0).Text = Resources.StringDecoder3.GetString(1261222982) And Not labels(row * 4 - 1).Text = StringDecoder.Decode(490695054) Then
                ' Divides the row's third box by its row*4-1 label, so 50 and 2 give the square
                ' root of 25, which is 5; CDbl raises an exception on non-numeric text.
                result = Math.Sqrt(CDbl(textBoxes(row * 3 - 0).Text) / CDbl(labels(row * 4 - 1).Text))
            End If
        End If

        Return result


    End Function
    Function FormatRootRatio(ByVal code As String, ByVal dividend As String, ByVal divisor As String) As String
        Dim result As String

        ' This fixed text is returned unchanged when the code does not match or either input
        ' equals its sentinel.
        result = Resources.CharTable.Decrypt(1261223839)

        If code = Resources.StringDecoder.GetString(1261223326) Or code = Resources.StringDecoder3.GetString(1261223821) Then

            If Not dividend = Resources.CharTable.Decrypt(1261222980) And Not divisor = StringDecoder3.DecodeString(490695052) Then

                ' This is the same square root as CalculateRootRatio, but it works on strings
                ' passed in and returns text: 18 and 2 become "3", which is then split and joined
                ' with SharedState.Rds.
                result = CStr(Math.Sqrt(CDbl(dividend) / CDbl(divisor)))
                result = ExtractIdentifier(result) & SharedState.Rds & ExtractSegment(result, 2)

            End If

        End If

        Return result

    End Function

End Module
End Namespace

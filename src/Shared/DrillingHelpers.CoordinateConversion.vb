Namespace [Shared]
Partial Module DrillingHelpers
    ''' <summary>
    ''' Fills SharedState.strEasting and SharedState.strNorthing from latitude and longitude text by
    ''' one of three paths. If either coordinate matches a special input, both outputs get fixed
    ''' decoded values. If the first seven characters of the format match a decoded prefix, degree,
    ''' minute and second text is built, and each number is assembled by joining pieces around
    ''' SharedState.Rds before CDbl parses it. Any other format passes the coordinates to
    ''' SharedState.objPos and copies its projected Easting and Northing back as text. Nothing is
    ''' returned, so callers must read both shared fields after the call.
    ''' </summary>
    Public Sub ConvertCoordinates(ByVal latitude As String, ByVal longitude As String, ByVal coordinateFormat As String)

        ' Or evaluates both comparisons, so both decodes always run, and a match on either
        ' coordinate alone takes this branch.
        If latitude = StringDecryptor.DecodeString(1261222979) Or longitude = Resources.StringDecoder.GetString(1261222976) Then

            SharedState.strEasting = Resources.StringDecoder.GetString(1261222976)
            SharedState.strNorthing = Resources.StringDecoder2.Decode(1261222983)

        ElseIf Mid(coordinateFormat, 1, 7) = Resources.StringDecoder3.GetString(1261223596) Then

            ' If the format passes the seven-character test but equals neither full format below,
            ' neither output is assigned and both keep their earlier values.
            If coordinateFormat = Resources.StringDecoder.GetString(1261223597) & SharedState.Rds & Resources.StringDecoder2.Decode(1261223760) Then

                Dim latDegrees As String = ExtractIdentifier(latitude)
                ' Each minute value is built as text from a decoded piece, Rds and the segment
                ' ExtractSegment returns for -1. CDbl parses that text and the result is
                ' multiplied by 60.
                Dim latMinutes As String = ExtractIdentifier(CDbl(Resources.StringDecoder3.GetString(1261222996) & SharedState.Rds & CDbl(ExtractSegment(latitude, -1))) * 60)
                Dim latSeconds As String = ExtractSegment(CDbl(Resources.CharTable.Decrypt(1261222986) & SharedState.Rds & CDbl(ExtractSegment(latitude, -1))) * 60, 3)
                Dim lonDegrees As String = ExtractIdentifier(longitude)
                Dim lonMinutes As String = ExtractIdentifier(CDbl(StringDecoder3.DecodeString(490695042) & SharedState.Rds & CDbl(ExtractSegment(longitude, -1))) * 60)
                Dim lonSeconds As String = ExtractSegment(CDbl(StringDecryptor.DecodeString(1261222978) & SharedState.Rds & CDbl(ExtractSegment(longitude, -1))) * 60, 3)

                SharedState.strEasting = latDegrees & StringDecoder3.DecodeString(490694675) & latMinutes & SharedState.Rds & latSeconds & StringDecoder3.DecodeString(490695294)
                SharedState.strNorthing = lonDegrees & Resources.StringDecoder3.GetString(1261223470) & lonMinutes & SharedState.Rds & lonSeconds & Resources.StringDecoder3.GetString(1261223830)

            End If

            If coordinateFormat = StringDecoder.Decode(490695537) Then

                Dim latDegrees As String = ExtractIdentifier(latitude)
                Dim latMinutes As String = ExtractIdentifier(CDbl(StringDecoder2.DecodeString(490695064) & SharedState.Rds & CDbl(ExtractSegment(latitude, -1))) * 60)
                ' The part that ExtractSegment returns for -1 after scaling by 60 is kept as text,
                ' so the next step can join it around Rds again and multiply it by 60 once more
                ' for the seconds.
                Dim latFraction As String = ExtractSegment(CDbl(Resources.StringDecoder.GetString(1261223003) & SharedState.Rds & CDbl(ExtractSegment(latitude, -1))) * 60, -1)
                Dim latSeconds As String = ExtractIdentifier(CDbl(StringDecoder.Decode(490695067) & SharedState.Rds & latFraction) * 60)
                Dim lonDegrees As String = ExtractIdentifier(longitude)
                Dim lonMinutes As String = ExtractIdentifier(CDbl(Resources.StringDecoder.GetString(1261223003) & SharedState.Rds & CDbl(ExtractSegment(longitude, -1))) * 60)
                Dim lonFraction As String = ExtractSegment(CDbl(StringDecoder3.DecodeString(490695042) & SharedState.Rds & CDbl(ExtractSegment(longitude, -1))) * 60, -1)
                Dim lonSeconds As String = ExtractIdentifier(CDbl(Resources.StringDecoder3.GetString(1261222996) & SharedState.Rds & lonFraction) * 60)

                SharedState.strEasting = latDegrees & StringDecoder2.DecodeString(490695511) & latMinutes & StringDecryptor.DecodeString(1261223898) & latSeconds & Resources.StringDecoder3.GetString(1261223825)

                SharedState.strNorthing = lonDegrees & StringDecoder.Decode(490694693) & lonMinutes & StringDecoder2.DecodeString(490695259) & lonSeconds & StringDecryptor.DecodeString(1261223572)

            End If

        Else

            ' Only the first character of each coordinate is replaced, by one of two decoded
            ' strings chosen by that character. Substring(1) needs at least one character, so an
            ' empty or Nothing coordinate throws here.
            SharedState.objPos.Latitude = If(Mid(latitude, 1, 1) = StringDecoder2.DecodeString(490694808), Resources.StringDecoder2.Decode(1261223156), _
                                             StringDecoder3.DecodeString(490695052)) & latitude.Substring(1)
            SharedState.objPos.Longitude = If(Mid(longitude, 1, 1) = StringDecoder3.DecodeString(490695424), Resources.StringDecoder.GetString(1261223295), _
                                              Resources.CharTable.Decrypt(1261222980)) & longitude.Substring(1)

            ' Latitude and Longitude must be set first, because Easting and Northing are read back
            ' from the same objPos. Each value's ToString text is split by ExtractIdentifier and
            ' ExtractSegment and joined again around Rds.
            SharedState.strEasting = ExtractIdentifier(SharedState.objPos.Easting.ToString) & SharedState.Rds & ExtractSegment(SharedState.objPos.Easting.ToString, 2)
            SharedState.strNorthing = ExtractIdentifier(SharedState.objPos.Northing.ToString) & SharedState.Rds & ExtractSegment(SharedState.objPos.Northing.ToString, 2)

        End If

    End Sub

End Module
End Namespace

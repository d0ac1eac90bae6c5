Imports [Shared]
Imports EvraNo

''' <summary>
''' The rules the screens rest on, from the shared helpers: numbers and dates, the barcode and
''' NMEA checks, soil codes, batch inspection, coordinates and the unique-name rules. Where a
''' rule compares with a hidden text, the test passes the same hidden text the callers pass.
''' </summary>
Public Class RulesTests

    ''' <summary>Runs body under the invariant culture (separators "." and ","), then restores it.</summary>
    Private Shared Sub WithInvariantCulture(ByVal body As Action)
        Dim previous As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Try
            body()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = previous
        End Try
    End Sub

    ''' <summary>
    ''' Dates: the creation stamps the Add methods write are read back by ParseDateSafe; the compact
    ''' batch-time text is read back by ParseCompactDate at its fixed positions; the plan dates are
    ''' turned round by ReorderDateParts. Unknown formats and unreadable text give the defaults.
    ''' </summary>
    <Fact>
    Public Sub DatesFormatAndParseInTheFileLayout()
        TestHost.Run(Sub() WithInvariantCulture(
            Sub()
                Dim moment As New Date(2007, 1, 26, 20, 5, 4)
                Assert.Equal("2007/01/26 20:05:04", DrillingHelpers.FormatDateTimeWithSeconds(moment))
                Assert.Equal("2007/01/26", DrillingHelpers.FormatDateOnly(moment))
                Assert.Equal(moment, DrillingHelpers.ParseDateSafe(DrillingHelpers.FormatDateTimeWithSeconds(moment)))
                Assert.Equal(Date.MinValue, DrillingHelpers.ParseDateSafe("geen datum"))

                Dim compact As String = DrillingHelpers.FormatCompactDate(moment, "dd-MM-yy HH:mm")
                Assert.Equal("26-01-07 20:05" & StringDecryptor.DecodeString(1261223801), compact)
                Assert.Equal("-", DrillingHelpers.FormatCompactDate(moment, "yyyy"))
                Assert.Equal("-", DrillingHelpers.FormatCompactDate(Nothing, "dd-MM-yy HH:mm"))
                Assert.Equal(New Date(2007, 1, 26, 20, 5, 0), DrillingHelpers.ParseCompactDate(compact, Resources.CharTable.Decrypt(1261223413)))
                Assert.Equal(Date.MinValue, DrillingHelpers.ParseCompactDate(compact, "yyyy"))

                Assert.Equal("26/01/2007", DrillingHelpers.ReorderDateParts("2007/01/26", Resources.StringDecoder.GetString(1261223412)))
                Assert.Equal(Resources.StringDecoder2.Decode(1261222983), DrillingHelpers.ReorderDateParts("2007/01/26", "yyyy"))
            End Sub))
    End Sub

    ''' <summary>
    ''' Numbers: half away from zero at the given digits, a percentage of a zero total is 0, and the
    ''' safe parsers give 0 (or False) instead of throwing. ParseNumber skips its blank markers.
    ''' </summary>
    <Fact>
    Public Sub NumbersRoundHalfUpAndParseSafely()
        TestHost.Run(Sub() WithInvariantCulture(
            Sub()
                Assert.Equal(2.35, DrillingHelpers.RoundHalfUp(2.345, 2))
                Assert.Equal(-2.35, DrillingHelpers.RoundHalfUp(-2.345, 2))
                Assert.Equal(3.0, DrillingHelpers.RoundHalfUp(2.5))
                Assert.Equal(0.0, DrillingHelpers.RoundHalfUp(0, 2))
                Assert.Equal(25.0, DrillingHelpers.ComputePercentage(3, 12))
                Assert.Equal(0.0, DrillingHelpers.ComputePercentage(3, 0))
                Assert.Equal(".", DrillingHelpers.GetDecimalSeparator())

                Assert.Equal(5, DrillingHelpers.ParseIntegerSafe(".5"))
                Assert.Equal(0, DrillingHelpers.ParseIntegerSafe("B12"))
                Assert.Equal(12.5, DrillingHelpers.ParseDoubleSafe("12.5"))
                Assert.Equal(0.0, DrillingHelpers.ParseDoubleSafe("twaalf"))
                Assert.Equal(1.25D, DrillingHelpers.ParseDecimalSafe("1.25"))
                Assert.Equal(0D, DrillingHelpers.DoubleToDecimalSafe(Double.NaN))
                Assert.True(DrillingHelpers.ParseBooleanSafe("Active"))
                Assert.False(DrillingHelpers.ParseBooleanSafe("misschien"))
                Assert.Equal(0.0, DrillingHelpers.ParseNumber(StringDecoder.Decode(490695054), 2))
            End Sub))
    End Sub

    ''' <summary>
    ''' Code 39: with the check switched on from its menu item, a scan typed into a focused box is
    ''' trimmed at Enter and loses its check character; switched off, Enter only trims; a box
    ''' without focus is left alone.
    ''' </summary>
    <Fact>
    Public Sub BarcodeScanLosesItsCode39CheckCharacterWhenTheCheckIsOn()
        TestHost.Run(Sub()
                         Dim setting As String = SharedState.strBarcode39Checksum
                         Dim menu As New MenuItem
                         DrillingHelpers.ToggleBarcodeChecksum(menu, True)
                         Assert.Equal(Resources.StringDecoder3.GetString(1261223135), SharedState.strBarcode39Checksum)
                         Assert.Equal(StringDecryptor.DecodeString(1261223200), menu.Text)

                         Dim form As New Form
                         Dim box As New TextBox
                         form.Controls.Add(box)
                         form.Show()
                         box.Focus()
                         TestHost.Pump()
                         Dim scan = Sub(text As String)
                                        For Each c As Char In text & vbCr
                                            DrillingHelpers.HandleChecksumKeyPress(box, New KeyPressEventArgs(c))
                                        Next
                                    End Sub
                         box.Text = "  "
                         scan("AB12X")
                         Assert.Equal("AB12", box.Text)

                         SharedState.strBarcode39Checksum = Resources.StringDecoder2.Decode(1261223166)
                         box.Text = " "
                         scan("AB12X")
                         Assert.Equal("AB12X", box.Text)

                         Assert.Equal(StringDecoder2.DecodeString(490695055), DrillingHelpers.StripCode39Checksum(StringDecoder2.DecodeString(490695055)))
                         Dim other As New TextBox
                         DrillingHelpers.HandleChecksumKeyPress(other, New KeyPressEventArgs("A"c))
                         Assert.Equal("", other.Text)
                         Assert.Equal(0, TestHost.Unexpected)
                         SharedState.strBarcode39Checksum = setting
                     End Sub)
    End Sub

    ''' <summary>NMEA: the checksum is the XOR of the sentence body, as two hex digits.</summary>
    <Fact>
    Public Sub NmeaChecksumIsTheXorOfTheSentenceBody()
        TestHost.Run(Sub()
                         Assert.Equal("47", DrillingHelpers.ComputeChecksum("GPGGA,123519,4807.038,N,01131.000,E,1,08,0.9,545.4,M,46.9,M,,"))
                         ' A single hex digit gets the padding text in front.
                         Assert.Equal(Resources.StringDecoder3.GetString(1261222996) & "D", DrillingHelpers.ComputeChecksum("PSRF100,1,9600,8,1,0"))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Soil code (NEN 5104): the gravel main name follows the gravel share of the humus-free part,
    ''' then the fines or the sand of that part; the full code is the main name and both suffixes,
    ''' which the drilling screens put into their three code boxes.
    ''' </summary>
    <Fact>
    Public Sub SoilCodeFollowsTheGravelShareOfTheMineralPart()
        TestHost.Run(Sub()
                         Dim check = Sub(gravel As Integer, humus As Integer, lutum As Integer, silt As Integer, expected As String)
                                         Dim rows() As String = DrillingHelpers.BuildTranslationRows(CStr(gravel), CStr(humus), CStr(lutum), CStr(silt))
                                         Assert.True(rows(1).StartsWith(expected), gravel & "/" & humus & "/" & lutum & "/" & silt & ": " & rows(1))
                                         Assert.Equal(rows(1) & rows(2) & rows(3), rows(0))
                                     End Sub
                         check(10, 5, 20, 30, Resources.CharTable.Decrypt(1261222980))
                         check(40, 0, 15, 10, Resources.StringDecoder2.Decode(1261223905))
                         check(80, 0, 5, 10, StringDecoder3.DecodeString(490695410))
                         check(60, 0, 5, 10, StringDecoder.Decode(490695174))
                         check(40, 0, 5, 10, StringDecoder2.DecodeString(490695385))
                         check(40, 0, 0, 0, StringDecryptor.DecodeString(1261223680))
                         ' 28 % gravel is below 30, but 31 % of the part without the 10 % humus.
                         check(28, 10, 0, 0, StringDecryptor.DecodeString(1261223680))
                     End Sub)
    End Sub

    ''' <summary>
    ''' The translation table (InitializeTranslationTable): the percentages LookupTranslation gives
    ''' for a soil code, as the drilling screens fill them into the four share boxes, name the same
    ''' code again; an unknown code gives no percentages.
    ''' </summary>
    <Fact>
    Public Sub TranslationTableGivesPercentagesThatNameTheSameSoilCode()
        TestHost.Run(Sub()
                         SharedState.NenCodeToPercTranslationArr = Nothing
                         For Each sample As Integer() In New Integer()() {New Integer() {10, 5, 20, 30}, New Integer() {0, 0, 0, 0}, New Integer() {40, 0, 15, 10}, New Integer() {80, 0, 5, 10}, New Integer() {60, 0, 5, 10}, New Integer() {40, 0, 5, 10}, New Integer() {28, 10, 0, 0}, New Integer() {0, 100, 0, 0}}
                             Dim rows() As String = DrillingHelpers.BuildTranslationRows(CStr(sample(0)), CStr(sample(1)), CStr(sample(2)), CStr(sample(3)))
                             Dim shares() As String = DrillingHelpers.LookupTranslation(rows(1) & rows(2) & rows(3))
                             Assert.NotNull(shares(1))
                             Assert.Equal(rows(0), DrillingHelpers.BuildTranslationRows(shares(1), shares(2), shares(3), shares(4))(0))
                         Next
                         Assert.Null(DrillingHelpers.LookupTranslation("geen code")(1))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Batch inspection, the number of grabs: with no calculation method on the batch form the
    ''' plan's number of grabs counts, the user-defined method takes the form's own number, and
    ''' the sub-section boxes the calculation reads get each sub-section's surface area.
    ''' </summary>
    <Fact>
    Public Sub GrabCountComesFromTheFormMethodOrThePlan()
        TestHost.Run(Sub()
                         Dim batch As New B2B6DataProjectSIKB1000Batch With {.Plan = New B2B6DataProjectSIKB1000BatchPlan With {.NumberOfGrabbings = "12"}, .Form = New B2B6DataProjectSIKB1000BatchForm With {.UserDefinedNumberOfGrabbings = "30"}}
                         batch.Form.AddSubSection(New B2B6DataProjectSIKB1000BatchFormBatchSubSection With {.ID = 1, .SurfaceArea = "250"}, False)
                         batch.Form.AddSubSection(New B2B6DataProjectSIKB1000BatchFormBatchSubSection With {.ID = 2, .SurfaceArea = "125"}, False)
                         Dim boxes(18) As TextBox
                         Dim check = Sub(method As String, mode As Integer, grabs As String)
                                         batch.Form.GrabbingsCalculationMethod = method
                                         Assert.Equal(mode, DrillingHelpers.GetGrabbingCount(batch))
                                         boxes = DrillingHelpers.FillSubSectionTextBoxes(batch, boxes)
                                         Assert.Equal(grabs, boxes(0).Text)
                                     End Sub
                         check(Nothing, 1, "12")
                         Assert.Equal("250", boxes(3).Text)
                         Assert.Equal("125", boxes(6).Text)
                         check(Resources.StringDecoder2.Decode(1261223400), 2, "30")
                         check(Resources.StringDecoder.GetString(1261223354), 4, "30")
                         check(StringDecoder.Decode(490695066), 1, "12")
                         check(StringDecryptor.DecodeString(1261222978), 0, StringDecryptor.DecodeString(1261222979))
                         check("onbekend", 0, StringDecryptor.DecodeString(1261222979))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Coordinate entry: refused with one message while a box still holds its placeholder; an empty
    ''' position gives empty grid coordinates.
    ''' </summary>
    <Fact>
    Public Sub CoordinateEntryIsRefusedWhileABoxIsEmpty()
        TestHost.Run(Sub()
                         Dim east As New TextBox With {.Text = "52"}
                         Dim north As New TextBox With {.Text = "N/A_LANNEVAN"}
                         Dim grid00 As New TextBox With {.Text = "5"}
                         Dim grid28 As New TextBox With {.Text = "3"}
                         TestHost.Answer(DialogResult.OK)
                         Assert.False(DrillingHelpers.ValidateCoordinateRanges(east, north, grid00, grid28))
                         Assert.Equal(1, TestHost.Dialogs.Count)
                         Assert.Contains("Please enter all coordinate values.", TestHost.Dialogs(0))

                         SharedState.strEasting = "1" : SharedState.strNorthing = "2"
                         DrillingHelpers.ConvertCoordinates(StringDecryptor.DecodeString(1261222979), "5", SharedState.GpsGrid)
                         Assert.Equal(Resources.StringDecoder.GetString(1261222976), SharedState.strEasting)
                         Assert.Equal(Resources.StringDecoder2.Decode(1261222983), SharedState.strNorthing)
                     End Sub)
    End Sub

    ''' <summary>
    ''' RD grid: the grid command for the Dutch grid sets the shared position to RD, so a WGS84
    ''' position near Amersfoort gives RD (155000, 463000); an unknown command keeps the grid.
    ''' </summary>
    <Fact>
    Public Sub RdGridCommandGivesRdCoordinates()
        TestHost.Run(Sub()
                         DrillingHelpers.SetGridFromCommand(Resources.StringDecoder.GetString(1261223835))
                         DrillingHelpers.SetGridFromCommand("onbekend")
                         Assert.Equal(GpsToolsNET.Grid.DutchRD, SharedState.objPos.Grid)
                         SharedState.objPos.Latitude = 52.1551744
                         SharedState.objPos.Longitude = 5.38720621
                         Assert.InRange(SharedState.objPos.Easting, 154998.0, 155002.0)
                         Assert.InRange(SharedState.objPos.Northing, 462998.0, 463002.0)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Unique names: a name clashes only with another record of its kind, so the record being
    ''' edited keeps its own name (drillings, batches, level lists, profiles, volumes, GPS series,
    ''' GPS points, asbestos inspections, batch samples); a project without inspections takes any.
    ''' </summary>
    <Fact>
    Public Sub UniqueNamesLeaveTheRecordBeingEditedOut()
        TestHost.Run(Sub()
                         Dim project As New B2B6DataProject With {.ID = 1}
                         Assert.True(DrillingHelpers.IsInspectionNameUnique("Pand A", Nothing, project))

                         Dim d1 As New B2B6DataProjectSIKB2000Drilling With {.ID = 1, .DrillingName = "B01"}
                         project.AddSIKB2000Drilling(d1, False)
                         project.AddSIKB2000Drilling(New B2B6DataProjectSIKB2000Drilling With {.ID = 2, .DrillingName = "B02"}, False)
                         Assert.True(DrillingHelpers.IsDrillingNameUnique("B01", d1, project))
                         Assert.False(DrillingHelpers.IsDrillingNameUnique("B02", d1, project))

                         Dim b1 As New B2B6DataProjectSIKB1000Batch With {.ID = 1, .BatchName = "Partij 1"}
                         project.AddSIKB1000Batch(b1, False)
                         project.AddSIKB1000Batch(New B2B6DataProjectSIKB1000Batch With {.ID = 2, .BatchName = "Partij 2"}, False)
                         Assert.True(DrillingHelpers.IsBatchNameUnique("Partij 1", b1, project))
                         Assert.False(DrillingHelpers.IsBatchNameUnique("Partij 2", b1, project))

                         Dim l1 As New B2B6DataProjectLevelList With {.ID = 1, .LevelListName = "W1"}
                         project.AddLevelList(l1, False)
                         project.AddLevelList(New B2B6DataProjectLevelList With {.ID = 2, .LevelListName = "W2"}, False)
                         Assert.True(DrillingHelpers.IsLevelListNameUnique("W1", l1, project))
                         Assert.False(DrillingHelpers.IsLevelListNameUnique("W2", l1, project))

                         Dim p1 As New B2B6DataProjectWaterBottomTraverseProfile With {.ID = 1, .ProfileName = "D1"}
                         project.AddDwarsProfiel(p1, False)
                         project.AddDwarsProfiel(New B2B6DataProjectWaterBottomTraverseProfile With {.ID = 2, .ProfileName = "D2"}, False)
                         Assert.True(DrillingHelpers.IsProfileNameUnique("D1", p1, project))
                         Assert.False(DrillingHelpers.IsProfileNameUnique("D2", p1, project))

                         Dim v1 As New B2B6DataProjectGroundworkVolumeMeasurement With {.ID = 1, .VolumeName = "V1"}
                         project.AddGroundworkVolumeMeasurement(v1, False)
                         project.AddGroundworkVolumeMeasurement(New B2B6DataProjectGroundworkVolumeMeasurement With {.ID = 2, .VolumeName = "V2"}, False)
                         Assert.True(DrillingHelpers.IsGroundworkVolumeNameUnique("V1", v1, project))
                         Assert.False(DrillingHelpers.IsGroundworkVolumeNameUnique("V2", v1, project))

                         Dim s1 As New B2B6DataProjectGPSSeriesMeasurement With {.ID = 1, .GPSSeriesMeasurementName = "S1"}
                         project.AddGpsSeriesMeasurement(s1, False)
                         project.AddGpsSeriesMeasurement(New B2B6DataProjectGPSSeriesMeasurement With {.ID = 2, .GPSSeriesMeasurementName = "S2"}, False)
                         Assert.True(DrillingHelpers.IsGpsSeriesNameUnique("S1", s1, project))
                         Assert.False(DrillingHelpers.IsGpsSeriesNameUnique("S2", s1, project))

                         Dim mp1 As New B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint With {.ID = 1, .GPSMeasuringPointName = "MP1"}
                         s1.AddGPSMeasuringPoint(mp1, False)
                         s1.AddGPSMeasuringPoint(New B2B6DataProjectGPSSeriesMeasurementGPSMeasuringPoint With {.ID = 2, .GPSMeasuringPointName = "MP2"}, False)
                         Assert.True(DrillingHelpers.IsGpsMeasuringPointNameUnique("MP1", s1, mp1))
                         Assert.False(DrillingHelpers.IsGpsMeasuringPointNameUnique("MP2", s1, mp1))
                         Assert.False(DrillingHelpers.IsGpsMeasuringPointNameUnique("MP1", s1))

                         Dim i1 As New B2B6DataProjectSC540AsbestosInspection With {.ID = 1, .InspectionName = "Pand A"}
                         project.AddSC540AsbestInspection(i1, False)
                         Assert.True(DrillingHelpers.IsInspectionNameUnique("Pand A", i1, project))
                         Assert.False(DrillingHelpers.IsInspectionNameUnique("Pand A", Nothing, project))

                         Dim form As New B2B6DataProjectSIKB1000BatchForm
                         form.AddSample(New B2B6DataProjectSIKB1000BatchFormSample With {.ID = 1, .SampleName = "MM1"}, False)
                         Assert.False(DrillingHelpers.IsSampleNameFree("MM1", form))
                         Assert.True(DrillingHelpers.IsSampleNameFree("MM2", form))
                     End Sub)
    End Sub

    ''' <summary>
    ''' A new drilling or GPS series added under a name in use gets a free name and the next ID;
    ''' the first series of a data set brings a calibration point with it (after a message).
    ''' </summary>
    <Fact>
    Public Sub NewRecordsGetAFreeNameAndTheNextId()
        TestHost.Run(Sub()
                         Dim project As New B2B6DataProject With {.ID = 1}
                         project.AddSIKB2000Drilling(New B2B6DataProjectSIKB2000Drilling With {.ID = 7, .DrillingName = "B01"}, False)
                         Dim id As Integer = DrillingHelpers.GetFreeDrillingName("B01", project)
                         Assert.Equal(8, id)
                         Dim added As B2B6DataProjectSIKB2000Drilling = DrillingHelpers.FindSIKB2000Drilling(id, project)
                         Assert.StartsWith("B01", added.DrillingName)
                         Assert.NotEqual("B01", added.DrillingName)

                         TestHost.Answer(DialogResult.OK)
                         Dim first As Integer = DrillingHelpers.CreateGpsSeriesMeasurement("Serie", project)
                         Dim second As Integer = DrillingHelpers.CreateGpsSeriesMeasurement("Serie", project)
                         Assert.Equal(1, first)
                         Assert.Equal(2, second)
                         Assert.Equal(1, SharedState.myB2B6Data.GPSCalibrationPoints.Length)
                         Assert.Equal(1, TestHost.Dialogs.Count)
                         Dim names = project.GPSSeriesMeasurements.Select(Function(s) s.GPSSeriesMeasurementName).ToList()
                         Assert.Equal(2, names.Distinct().Count())
                         Assert.All(names, Sub(n) Assert.StartsWith("Serie", n))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Every batch linked to a GPS series, level list or volume is named (the slips that kept only
    ''' the last batch are mended); removing a series from the batches drops its links and
    ''' numbers the remaining links of each form again.
    ''' </summary>
    <Fact>
    Public Sub EveryBatchLinkedToARecordIsNamed()
        TestHost.Run(Sub()
                         Dim project As New B2B6DataProject With {.ID = 1}
                         Dim series As New B2B6DataProjectGPSSeriesMeasurement With {.ID = 3, .GPSSeriesMeasurementName = "S3"}
                         Dim levelList As New B2B6DataProjectLevelList With {.ID = 4, .LevelListName = "W4"}
                         Dim volume As New B2B6DataProjectGroundworkVolumeMeasurement With {.ID = 5, .VolumeName = "V5"}
                         project.AddGpsSeriesMeasurement(series, False)
                         project.AddLevelList(levelList, False)
                         project.AddGroundworkVolumeMeasurement(volume, False)
                         For Each number As Integer In New Integer() {1, 2}
                             Dim batch As New B2B6DataProjectSIKB1000Batch With {.ID = number, .BatchName = "Partij " & number, .Form = New B2B6DataProjectSIKB1000BatchForm}
                             project.AddSIKB1000Batch(batch, False)
                             batch.Form.AddBatchGpsSeriemeting(New B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement With {.ID = 1, .GpsSeriesMeasurementID = "9"}, False)
                             batch.Form.AddBatchGpsSeriemeting(New B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement With {.ID = 2, .GpsSeriesMeasurementID = "3"}, False)
                             batch.Form.AddBatchLevelList(New B2B6DataProjectSIKB1000BatchFormBatchLevelList With {.ID = 1, .LevelListID = "4"}, False)
                             batch.Form.AddBatchVolumeMeasurement(New B2B6DataProjectSIKB1000BatchFormBatchVolumeMeasurement With {.ID = 1, .GroundworkVolumeMeasurementID = "5"}, False)
                         Next

                         Assert.EndsWith("Partij 1" & StringDecoder2.DecodeString(490695438) & "Partij 2", DrillingHelpers.GetBatchNameForSeries(series, project))
                         Assert.EndsWith("Partij 1" & StringDecoder3.DecodeString(490694674) & "Partij 2", DrillingHelpers.PartProfileNameIndvidualSample(levelList, project))
                         Assert.EndsWith("Partij 1" & StringDecoder.Decode(490695497) & "Partij 2", DrillingHelpers.GetBatchNameForLevelList(levelList, project))
                         Assert.EndsWith("Partij 1" & StringDecoder.Decode(490695497) & "Partij 2", DrillingHelpers.BuildBatchName(volume, project))

                         DrillingHelpers.RemoveFromBatches(series, project)
                         Assert.Equal(Resources.StringDecoder2.Decode(1261222983), DrillingHelpers.GetBatchNameForSeries(series, project))
                         For Each batch As B2B6DataProjectSIKB1000Batch In project.SIKB1000Batches
                             Dim link As B2B6DataProjectSIKB1000BatchFormBatchGpsSeriesMeasurement = Assert.Single(batch.Form.BatchGpsSeriesMeasurements)
                             Assert.Equal("9", link.GpsSeriesMeasurementID)
                             Assert.Equal(1, link.ID)
                         Next
                     End Sub)
    End Sub

    ''' <summary>
    ''' Batch inspection figures: the protocols with a fixed answer give it whatever sizes and
    ''' amounts were entered (grab diameter, batch mass, minimum grab mass, fee).
    ''' </summary>
    <Fact>
    Public Sub ProtocolsWithAFixedAnswerIgnoreTheEnteredFigures()
        TestHost.Run(Sub()
                         Assert.Equal(StringDecoder2.DecodeString(490695033), DrillingHelpers.ConvertValue(Resources.StringDecoder3.GetString(1261223933), "20"))
                         Assert.Equal(StringDecoder3.DecodeString(490695221), DrillingHelpers.ComputeWeight(StringDecoder2.DecodeString(490695239), "20", "1000"))
                         Assert.Equal(Resources.StringDecoder.GetString(1261223812), DrillingHelpers.ComputeFactor(Resources.StringDecoder2.Decode(1261223845), "20", "1000"))
                         Assert.Equal(StringDecoder.Decode(490695054), DrillingHelpers.EstimateFee(StringDecryptor.DecodeString(1261223876), "20", "1000"))
                     End Sub)
    End Sub

End Class

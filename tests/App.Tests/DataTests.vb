Imports System.IO
Imports System.Xml.Serialization
Imports [Shared]
Imports EvraNo

''' <summary>
''' The data model and the shared helpers: a data file written by the program and read back, and
''' the rules the screens rest on.
''' </summary>
Public Class DataTests

    ''' <summary>The data as XML text, to compare two data sets as the file holds them.</summary>
    Private Shared Function AsXml(ByVal data As B2B6Data) As String
        Using writer As New StringWriter
            Dim serializer As New XmlSerializer(GetType(B2B6Data))
            serializer.Serialize(writer, data)
            Return writer.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Two projects, the first with a drilling (one level with a barcode sample), an individual
    ''' sample and a batch (one sample, linked to the drilling), added the way the screens add them.
    ''' </summary>
    Private Shared Sub AddProjectsWithRecords(ByVal data As B2B6Data)
        Dim project As New B2B6DataProject With {.ID = 1, .ProjectNumber = "P-2024-17", .LocationCity = "Zwolle"}
        data.AddProject(project, True)

        Dim drilling As New B2B6DataProjectSIKB2000Drilling With {.ID = 1, .DrillingName = "B01"}
        project.AddSIKB2000Drilling(drilling, True)
        Dim level As New B2B6DataProjectSIKB2000DrillingDrillingLevel With {.ID = 1, .DepthTop = "0", .DepthBottom = "50", .Shingle = "10", .Peat = "5"}
        drilling.AddDrillingLevel(level, True)
        level.AddBarcodeSample(New B2B6DataProjectSIKB2000DrillingDrillingLevelBarcodeSample With {.Barcode = "AB1234"}, True)

        project.AddIndividualSample(New B2B6DataProjectIndividualSample With {.ID = 1, .SampleName = "M1", .Description = "grond"}, True)

        Dim batch As New B2B6DataProjectSIKB1000Batch With {.ID = 1, .BatchName = "Partij 1", .Plan = New B2B6DataProjectSIKB1000BatchPlan, .Form = New B2B6DataProjectSIKB1000BatchForm}
        project.AddSIKB1000Batch(batch, True)
        batch.Form.AddSample(New B2B6DataProjectSIKB1000BatchFormSample With {.ID = 1, .SampleName = "MM1"}, True)
        batch.Form.AddBatchDrilling(New B2B6DataProjectSIKB1000BatchFormBatchDrilling With {.ID = 1, .SIKB2000DrillingID = "1"}, True)

        data.AddProject(New B2B6DataProject With {.ID = 2, .ProjectNumber = "P-2024-18"}, True)
    End Sub

    ''' <summary>
    ''' Job 1. The program writes the data encrypted through its recovery pass (the change marks
    ''' start MainForm2's recovery timer, whose worker serializes the data and encrypts it with the
    ''' file key) and FileLoad reads that file back unchanged. The save button's FileSave stops
    ''' before writing: GetParentPath looks for a hidden separator, and the folder it gives back
    ''' (its hidden default) does not exist.
    ''' </summary>
    <Fact>
    Public Sub DataFileWrittenEncryptedLoadsBackUnchanged()
        TestHost.Run(Sub()
                         DrillingHelpers.ClearRecoveryData()
                         SharedState.intRecoveryTimer = 100
                         AddProjectsWithRecords(SharedState.myB2B6Data)

                         Dim until As Date = Now.AddSeconds(20)
                         ' The pass is over when the encrypted file is there and its plain source is gone.
                         Do While (Not File.Exists(SharedState.strBestandEnc) OrElse File.Exists(SharedState.strBestandOrg)) AndAlso Now < until
                             TestHost.Pump(50)
                         Loop
                         Assert.True(File.Exists(SharedState.strBestandEnc), "the recovery pass wrote no file")
                         Dim written As String = File.ReadAllText(SharedState.strBestandEnc)
                         Assert.DoesNotContain("B01", written)
                         Assert.DoesNotContain("<?xml", written)

                         Dim loaded As B2B6Data = B2B6Data.FileLoad(SharedState.strBestandEnc)
                         Assert.NotNull(loaded)
                         Assert.Equal(AsXml(SharedState.myB2B6Data), AsXml(loaded))
                         Assert.Equal("AB1234", loaded.Projects(0).SIKB2000Drillings(0).DrillingLevels(0).BarcodeSamples(0).Barcode)
                         Assert.Equal("MM1", loaded.Projects(0).SIKB1000Batches(0).Form.Samples(0).SampleName)

                         ' The save button: FileSave refuses the folder and writes nothing.
                         Dim target As String = Path.Combine(TestHost.Folder, "data.xml")
                         SharedState.strFilespec = target
                         TestHost.Answer(DialogResult.OK)
                         My.Forms.MainForm2.cmdSave_Click(Nothing, EventArgs.Empty)
                         Assert.False(File.Exists(target))
                         Assert.Contains(StringDecoder2.DecodeString(490695368), Assert.Single(TestHost.Dialogs))
                         DrillingHelpers.ClearRecoveryData()
                     End Sub)
    End Sub

End Class

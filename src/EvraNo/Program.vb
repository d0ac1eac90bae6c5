Imports Microsoft.Win32
Imports [Shared]

Namespace EvraNo

    ''' <summary>
    ''' The program's start: sets up the shared state that SharedState.Start and the first screens
    ''' read, then hands over to SharedState.Start.
    ''' </summary>
    Module Program

        Sub Main(ByVal args() As String)
            Setup()
            SharedState.Start(args)
        End Sub

        ''' <summary>
        ''' Gives the shared fields that nothing else sets before the first screen their starting
        ''' values, and creates the registry keys that the program opens for writing and the folder
        ''' that the save screen lists first.
        ''' </summary>
        Public Sub Setup()
            SharedState.myB2B6Data = New B2B6Data
            SharedState.MessagePanel = New Panel
            SharedState.strDialogTitle = My.Application.Info.Title
            SharedState.strCommandParameters = Global.Resources.StringDecoder2.Decode(1261222983)
            SharedState.bnlEncryption = True
            SharedState.Rds = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

            ' Sampler table: "None" in (1, 1) marks that no sampler has been entered yet.
            ReDim SharedState.strMonsternemersArray(11, 3)
            SharedState.strMonsternemersArray(1, 1) = "None"
            ReDim SharedState.strMonsternemerArray(1, 3)
            ' IsAuthorised fills the table while (1, 1) still holds its starting value.
            ReDim SharedState.strAuthorisationArray(13, 3)
            SharedState.strAuthorisationArray(1, 1) = Global.Resources.CharTable.Decrypt(1261222980)
            ReDim SharedState.strLabArray(0)
            SharedState.strLabArray(0) = ""
            ReDim SharedState.arrComports(1, 0)
            SharedState.arrComports(0, 0) = [Shared].StringDecoder2.DecodeString(490695055)
            ReDim SharedState.strGeurArr(9)
            ReDim SharedState.strAfwijkingenStandaardArr(7)
            ReDim SharedState.strMaaiveldTypenArr(11)
            ReDim SharedState.strAfwijkingenAndersArr(24)
            ReDim SharedState.arrPartijkeuringMethode(8)
            ReDim SharedState.strBijzondereLagenArr(0)
            ReDim SharedState.strBoorsystemenArr(0)
            SharedState.objPos = New GpsToolsNET.Position

            For Each key As String In New String() { _
                    "Software\OpenNETCF\Desktop", "Software\LANNEVAN-Smart-Field", "Software\LANNEVAN\Smart Field", _
                    My.Resources.regCYDETORTechnology, My.Resources.Constants.C_GpsRegistrykey, _
                    Global.Resources.CharTable.Decrypt(1261223666), Global.Resources.CharTable.Decrypt(1261223703), _
                    Global.Resources.StringDecoder.GetString(1261223563), Global.Resources.StringDecoder.GetString(1261223675), _
                    Global.Resources.StringDecoder2.Decode(1261223600), Global.Resources.StringDecoder2.Decode(1261223888), _
                    Global.Resources.StringDecoder3.GetString(1261223659), _
                    [Shared].StringDecoder.Decode(490695178), [Shared].StringDecoder.Decode(490695417), _
                    [Shared].StringDecoder2.DecodeString(490695352), [Shared].StringDecoder2.DecodeString(490695525), _
                    [Shared].StringDecoder3.DecodeString(490695394), [Shared].StringDecoder3.DecodeString(490695400), _
                    [Shared].StringDecryptor.DecodeString(1261223647), [Shared].StringDecryptor.DecodeString(1261223796)}
                Registry.LocalMachine.CreateSubKey(key).Close()
            Next
            ' The save screen's first location, which the device always has.
            IO.Directory.CreateDirectory("\My Documents")
        End Sub

    End Module

End Namespace

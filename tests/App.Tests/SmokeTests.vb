Imports [Shared]
Imports EvraNo

Public Class SmokeTests

    <Fact>
    Public Sub StartScreenOpens()
        TestHost.Run(Sub()
                         Dim f = My.Forms.MainForm
                         Assert.NotNull(f)
                         Assert.NotNull(SharedState.myB2B6Data)
                     End Sub)
    End Sub

End Class

Imports Main

' The TeltaVik web service through the program's own proxy class, against the stand-in.
Public Class WebServiceTests
    Public Sub New()
        TestEnv.ConectarWS()
    End Sub

    <Fact>
    Public Sub GivesDatabaseCredentialsOnlyForTheRightPassword()
        Dim ws As New TeltaVik.TeltaVik
        Dim ok As TeltaVik.SQLCredentials = ws.GetDBCredentials("DEMO", "DEMO")
        Assert.StartsWith("127.0.0.1", ok.Server)
        Assert.Equal("TeltaVik", ok.Database)
        Assert.Equal("", ws.GetDBCredentials("DEMO", "demo").Server)
        Assert.Equal("", ws.GetDBCredentials("NADIE", "DEMO").Server)
    End Sub

    <Fact>
    Public Sub LicenceHasExpiredAndPlanIsUnpaid()
        Dim ws As New TeltaVik.TeltaVik
        Assert.True(ws.GetFechaCaducidad("DEMO") < Now)
        Assert.Equal(0, ws.GetPlanContratado("DEMO"))
        Assert.True(ws.CheckAlive())
    End Sub
End Class

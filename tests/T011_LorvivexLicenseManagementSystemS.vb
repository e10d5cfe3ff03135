Imports System.ServiceModel
Imports Lorvivex.LicenseManagementSystem.ServiceProxy
Imports Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts

''' <summary>
''' 011's licence service client, made from the endpoint of the configuration (011's app.config, on
''' 127.0.0.1) with a free port, against the stand-in service of stubs/MasterLicensesWebservice, which
''' always refuses.
''' </summary>
Public Class T011_LorvivexLicenseManagementSystemS

    ' The configured endpoint on a port that nothing else uses, so that no other run meets this one.
    Private Shared Function NuevoCliente() As MasterLicensesWebserviceClient
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = DirectCast(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return New MasterLicensesWebserviceClient("BasicHttpBinding_IMasterLicensesWebservice", $"http://127.0.0.1:{puerto}/MasterLicensesWebservice.svc")
    End Function

    ' Opens the stand-in on the client's endpoint, runs the calls, then closes the client and the host.
    Private Shared Sub ContraElServicio(llamadas As Action(Of MasterLicensesWebserviceClient))
        Dim cliente = NuevoCliente()
        Dim host = MasterLicensesWebservice.Iniciar(cliente.Endpoint)
        Try
            llamadas(cliente)
            cliente.Close()
        Finally
            cliente.Abort()
            host.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Estado_ElServicioRespondeQueEstaEnMarcha()
        ContraElServicio(Sub(cliente)
                             Assert.True(cliente.CheckService())
                             Assert.NotNull(cliente.Ping(New Ping()))
                         End Sub)
    End Sub

    <Fact>
    Public Sub Peticiones_ElServicioLasRechaza()
        ContraElServicio(Sub(cliente)
                             Dim f = Assert.ThrowsAny(Of FaultException)(Function() cliente.GetLicenseFile(New POCOComputers(), New POCOVersions()))
                             Assert.Equal(MasterLicensesWebservice.Rechazo, f.Message)
                             Assert.ThrowsAny(Of FaultException)(Function() cliente.LoginClient(New POCOClients()))
                             Assert.ThrowsAny(Of FaultException)(Function() cliente.MakeRequests(New POCOComputers(), New POCOUntrustedclients(), {New POCORequests()}))
                             Assert.ThrowsAny(Of FaultException)(Sub() cliente.SetPackageAsPrinted(New POCOAdminlorvivex(), 7, Nothing))
                             Assert.True(cliente.CheckService())
                         End Sub)
    End Sub

    <Fact>
    Public Sub ServicioInalcanzable_LaLlamadaLanzaCommunicationException()
        Dim cliente = NuevoCliente()
        Try
            Assert.ThrowsAny(Of CommunicationException)(Function() cliente.CheckService())
        Finally
            cliente.Abort()
        End Try
    End Sub

End Class

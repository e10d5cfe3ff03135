Imports System.ServiceModel
Imports Lorvivex.LicenseManagementSystem.ServiceProxy
Imports Lorvivex.LicenseManagementSystem.ServiceProxy.Lorvivex.LicenseManagementSystem.ServiceLayerContract.Contracts

''' <summary>011: the licence service client on the endpoint of its configuration (127.0.0.1), against the
''' stand-in licence service that it starts there: a ping, then a licence file asked for and refused.</summary>
Module LicenciasExample
    Sub Run()
        Dim cliente As New MasterLicensesWebserviceClient()
        Dim host = MasterLicensesWebservice.Iniciar(cliente.Endpoint)
        Try
            Console.WriteLine("Service " & cliente.Endpoint.Address.Uri.ToString() & " up: " & cliente.CheckService())
            Console.WriteLine("Ping answered: " & cliente.Ping(New Ping()).GetType().Name)
            Try
                cliente.GetLicenseFile(New POCOComputers(), New POCOVersions())
            Catch ex As FaultException
                Console.WriteLine("Licence file asked for: " & ex.Message)
            End Try
            cliente.Close()
        Finally
            cliente.Abort()
            host.Close()
        End Try
    End Sub
End Module

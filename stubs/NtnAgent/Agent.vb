' Stand-in for the licence agent's COM server (ProgId Lorvivex.LicenseManagementSystem.NtnAgent.Main.Agent),
' a licence server that can't be had here: every request is refused, with no valid licence found.
' No argument, setting or date changes that.
Imports System.Runtime.InteropServices
Imports Lorvivex.LicenseManagementSystem.NtnAgent.Interfaces

Namespace Main
    <ProgId("Lorvivex.LicenseManagementSystem.NtnAgent.Main.Agent")>
    Public Class Agent
        Public Function InvokeFunction(nombre As String, args As String()) As IResponse
            Return New Rechazo()
        End Function

        Private Class Rechazo
            Implements IResponse

            Public ReadOnly Property Code As EnumResponseCode = EnumResponseCode.NO_VALID_LICENSE_FOUNDED Implements IResponse.Code
            Public ReadOnly Property LicenseType As EnumlicenseType Implements IResponse.LicenseType
            Public ReadOnly Property AdditionalData As String = "" Implements IResponse.AdditionalData

            Public Function ExpireDate() As Date Implements IResponse.ExpireDate
                Return Date.MinValue
            End Function
        End Class
    End Class
End Namespace

Imports System.Security.Cryptography
Imports System.Text

Namespace Agente
''' <summary>
''' An identifier of this machine that stays the same between calls and processes: the SHA-1 of
''' the machine's GUID (Windows' MachineGuid) and its name, written as a GUID.
''' </summary>
Public Class ClsUniqueID

    Public Function GetUniqueID() As String

        Dim origen As String = New ClsComputerInfo().GetMachineGuid() & "|" & Environment.MachineName.ToUpperInvariant
        Using proveedor As New SHA1Managed
            Dim hash As Byte() = proveedor.ComputeHash(Encoding.UTF8.GetBytes(origen))
            Array.Resize(hash, 16)
            Return New Guid(hash).ToString("D").ToUpperInvariant
        End Using

    End Function

End Class
End Namespace

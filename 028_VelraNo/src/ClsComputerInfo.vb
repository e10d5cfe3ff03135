Imports Microsoft.Win32
Imports System.Xml.Linq

''' <summary>
''' Identity and description of this machine: unique id, Windows' machine GUID, and the main facts
''' (names, system, processors, memory, addresses) as pairs or as XML.
''' </summary>
Public Class ClsComputerInfo

    Public Function GetUniqueID() As String
        Return New Agente.ClsUniqueID().GetUniqueID()
    End Function

    ''' <summary>
    ''' HKLM\SOFTWARE\Microsoft\Cryptography\MachineGuid, read in the 64-bit view; "" if missing.
    ''' </summary>
    Public Function GetMachineGuid() As String

        Dim strGuid As String = String.Empty
        Dim reg As New ClsRegistroWindows
        If Not reg.RegEntry_GetValueSZ(RegistryHive.LocalMachine, "SOFTWARE\Microsoft\Cryptography", "MachineGuid", strGuid, RegistryView.Registry64) Then
            Return String.Empty
        End If
        Return strGuid

    End Function

    Public Function GetComputerInfo() As List(Of KeyValuePair(Of String, String))

        Dim so As New ClsSistemaOperativo
        Dim info As New List(Of KeyValuePair(Of String, String))
        Dim agregar = Sub(clave As String, valor As String) info.Add(New KeyValuePair(Of String, String)(clave, valor))

        agregar("UniqueID", GetUniqueID())
        agregar("MachineGuid", GetMachineGuid())
        agregar("MachineName", so.GetMachineName())
        agregar("MachineFullName", so.GetMachineFullName())
        agregar("UserName", so.GetUserName())
        agregar("UserDomainName", Environment.UserDomainName)
        agregar("OSVersion", Environment.OSVersion.VersionString)
        agregar("OSName", so.GetOperatingSystemType().Descripcion)
        agregar("Is64BitOperatingSystem", so.Is64BitOperatingSystem().ToString)
        agregar("ProcessorCount", Environment.ProcessorCount.ToString)
        agregar("TotalPhysicalMemory", My.Computer.Info.TotalPhysicalMemory.ToString)
        agregar("IPAddresses", so.ObtenerDireccionesIP(";"))
        Return info

    End Function

    ''' <summary>
    ''' &lt;ComputerInfo&gt; with one element a pair, named by its key.
    ''' </summary>
    Public Function GetComputerInfoAsXml() As String

        Dim raiz As New XElement("ComputerInfo")
        For Each par As KeyValuePair(Of String, String) In GetComputerInfo()
            raiz.Add(New XElement(par.Key, par.Value))
        Next
        Return raiz.ToString

    End Function

End Class

Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Facts of the operating system and of the session: system type, user, machine, 64 bits,
''' environment variables, IP addresses, UAC and the programs registered for a file type.
''' </summary>
Public Class ClsSistemaOperativo

    ''' <summary>
    ''' What AssocQueryString returns about a file type (shell ASSOCSTR numbering).
    ''' </summary>
    Public Enum AssocStr As UInteger
        Command = 1
        Executable = 2
        FriendlyDocName = 3
        FriendlyAppName = 4
        NoOpen = 5
        ShellNewValue = 6
        DDECommand = 7
        DDEIfExec = 8
        DDEApplication = 9
        DDETopic = 10
        InfoTip = 11
        QuickTip = 12
        TileInfo = 13
        ContentType = 14
        DefaultIcon = 15
        ShellExtension = 16
        DropTarget = 17
        DelegateExecute = 18
        SupportedUriProtocols = 19
        Max = 20
    End Enum

    <DllImport("Shlwapi.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function AssocQueryString(ByVal flags As UInteger, ByVal str As AssocStr, ByVal pszAssoc As String, ByVal pszExtra As String, <Out()> ByVal pszOut As StringBuilder, ByRef pcchOut As UInteger) As UInteger
    End Function

    ''' <summary>
    ''' The IPv4 addresses of this machine, joined by strSeparador.
    ''' </summary>
    Public Function ObtenerDireccionesIP(Optional ByVal strSeparador As String = ";") As String

        Return String.Join(strSeparador, DireccionesIPv4().Select(Function(ip) ip.ToString))

    End Function

    ''' <summary>
    ''' The last number of each IPv4 address (192.168.1.25 gives 25), joined by strSeparador.
    ''' </summary>
    Public Function ObtenerUltimoOctetoDireccionesIP(Optional ByVal strSeparador As String = ";") As String

        Return String.Join(strSeparador, DireccionesIPv4().Select(Function(ip) ip.GetAddressBytes()(3).ToString))

    End Function

    ''' <summary>
    ''' The addresses of the machine's up interfaces, loopback left out.
    ''' </summary>
    Private Function DireccionesIPv4() As List(Of IPAddress)

        Dim lista As New List(Of IPAddress)
        For Each nic As NetworkInformation.NetworkInterface In NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            If nic.OperationalStatus <> NetworkInformation.OperationalStatus.Up Then Continue For
            For Each dir As NetworkInformation.UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                If dir.Address.AddressFamily = AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(dir.Address) Then lista.Add(dir.Address)
            Next
        Next
        Return lista

    End Function

    ''' <summary>
    ''' Every Windows that TipoSOenum names, with its version number (Major.Minor) and name.
    ''' </summary>
    Public Function GetOperatingSystemList() As List(Of ClsInfoSO)

        Dim lista As New List(Of ClsInfoSO)
        Dim agregar = Sub(id As TipoSOenum, version As String, nombre As String) lista.Add(New ClsInfoSO With {.Id = id, .Version = New Version(version), .Descripcion = nombre})
        agregar(TipoSOenum.Win95, "4.0", "Windows 95")
        agregar(TipoSOenum.Win98, "4.10", "Windows 98")
        agregar(TipoSOenum.WinMe, "4.90", "Windows Me")
        agregar(TipoSOenum.WinNT351, "3.51", "Windows NT 3.51")
        agregar(TipoSOenum.WinNT4, "4.0", "Windows NT 4")
        agregar(TipoSOenum.Win2000, "5.0", "Windows 2000")
        agregar(TipoSOenum.WinXP, "5.1", "Windows XP")
        agregar(TipoSOenum.WinXP64bits, "5.2", "Windows XP 64 bits")
        agregar(TipoSOenum.Win2003Server, "5.2", "Windows Server 2003")
        agregar(TipoSOenum.WinHomeServer, "5.2", "Windows Home Server")
        agregar(TipoSOenum.Win2003ServerR2, "5.2", "Windows Server 2003 R2")
        agregar(TipoSOenum.WinVista, "6.0", "Windows Vista")
        agregar(TipoSOenum.Win2008Server, "6.0", "Windows Server 2008")
        agregar(TipoSOenum.Win7, "6.1", "Windows 7")
        agregar(TipoSOenum.Win2008ServerR2, "6.1", "Windows Server 2008 R2")
        agregar(TipoSOenum.Win8, "6.2", "Windows 8")
        agregar(TipoSOenum.Win2012Server, "6.2", "Windows Server 2012")
        agregar(TipoSOenum.Win81, "6.3", "Windows 8.1")
        agregar(TipoSOenum.Win2012ServerR2, "6.3", "Windows Server 2012 R2")
        agregar(TipoSOenum.Win10, "10.0", "Windows 10")
        agregar(TipoSOenum.Win2016Server, "10.0", "Windows Server 2016")
        Return lista

    End Function

    ''' <summary>
    ''' The running system: on Windows the first entry of the list with its version (a server
    ''' edition, by ProductName, takes the server entry); elsewhere Unknown with the system's
    ''' own description.
    ''' </summary>
    Public Function GetOperatingSystemType() As ClsInfoSO

        Dim os As OperatingSystem = Environment.OSVersion
        Dim actual As New ClsInfoSO With {.Id = TipoSOenum.Unknown, .Version = os.Version, .Descripcion = os.VersionString}
        If os.Platform <> PlatformID.Win32NT AndAlso os.Platform <> PlatformID.Win32Windows Then Return actual

        Dim strProducto As String = String.Empty
        Call New ClsRegistroWindows().RegEntry_GetValueSZ(RegistryHive.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion", "ProductName", strProducto, RegistryView.Default)
        Dim bServidor As Boolean = strProducto.Contains("Server")
        Dim candidatos = GetOperatingSystemList().Where(Function(so) so.Version.Major = os.Version.Major AndAlso so.Version.Minor = os.Version.Minor).ToList
        Dim elegido = candidatos.FirstOrDefault(Function(so) so.Descripcion.Contains("Server") = bServidor)
        If elegido Is Nothing Then elegido = candidatos.FirstOrDefault
        If elegido IsNot Nothing Then
            actual.Id = elegido.Id
            actual.Descripcion = elegido.Descripcion
        End If
        Return actual

    End Function

    Public Function GetOperatingSystemName(ByVal soID As TipoSOenum) As String

        Dim so As ClsInfoSO = GetOperatingSystemList().FirstOrDefault(Function(s) s.Id = soID)
        Return If(so Is Nothing, "Desconocido", so.Descripcion)

    End Function

    Public Function Is64BitProcess() As Boolean
        Return Environment.Is64BitProcess
    End Function

    Public Function Is64BitOperatingSystem() As Boolean
        Return Environment.Is64BitOperatingSystem
    End Function

    ''' <summary>
    ''' The process's environment variables, ordered by name.
    ''' </summary>
    Public Function ObtenerVariablesEntorno() As List(Of KeyValuePair(Of String, String))

        Dim lista As New List(Of KeyValuePair(Of String, String))
        For Each v As DictionaryEntry In Environment.GetEnvironmentVariables()
            lista.Add(New KeyValuePair(Of String, String)(CStr(v.Key), CStr(v.Value)))
        Next
        Return lista.OrderBy(Function(p) p.Key, StringComparer.OrdinalIgnoreCase).ToList

    End Function

    ''' <summary>
    ''' True when User Account Control is on (EnableLUA = 1 in the system policies).
    ''' </summary>
    Public Function UACEnabled() As Boolean

        Dim valor As UInt32 = 0
        Dim reg As New ClsRegistroWindows
        Return reg.RegEntry_GetValueDWORD(RegistryHive.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", "EnableLUA", valor, RegistryView.Default) AndAlso valor = 1

    End Function

    ''' <summary>
    ''' What the shell has registered for a file type, e.g. (Executable, ".docx") gives the program
    ''' that opens it. Windows only (Shlwapi); "" when nothing is registered.
    ''' </summary>
    Public Function GetFileExtentionInfo(ByVal assocStr As AssocStr, ByVal doctype As String) As String

        Dim pcchOut As UInteger = 0
        AssocQueryString(0, assocStr, doctype, Nothing, Nothing, pcchOut)
        If pcchOut = 0 Then Return String.Empty
        Dim pszOut As New StringBuilder(CInt(pcchOut))
        AssocQueryString(0, assocStr, doctype, Nothing, pszOut, pcchOut)
        Return pszOut.ToString

    End Function

    Public Function GetUserName() As String
        Return Environment.UserName
    End Function

    Public Function GetMachineName() As String
        Return Environment.MachineName
    End Function

    ''' <summary>
    ''' The machine's name with its domain (DNS), or the plain name when it has none.
    ''' </summary>
    Public Function GetMachineFullName() As String

        Try
            Return Dns.GetHostEntry(Environment.MachineName).HostName
        Catch ex As SocketException
            Return Environment.MachineName
        End Try

    End Function

End Class

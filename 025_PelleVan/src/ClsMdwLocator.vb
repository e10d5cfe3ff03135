Imports Microsoft.Win32

''' <summary>
''' Finds the Jet workgroup file (.mdw) that ClsConInfo opens the databases with: the SystemDB of
''' the installed Access's engine key, then of the ACE 12.0 key and of the Jet keys of Office 11.0 down
''' to 9.0 (machine before user; a relative value is tried under the user profile), then
''' Seguridad\Notarnet.Mdw under the server root, then System\SYSTEM.MDW under Common Files.
''' </summary>
Public Class ClsMdwLocator

    Public Function GetMdwLocation(ByVal strRaizServidor As String) As String
        Dim claves As New List(Of String)
        Dim curVer As RegistryKey = Registry.ClassesRoot.OpenSubKey("Access.Application\CurVer")
        If curVer IsNot Nothing Then
            Dim strCurVer As String = CStr(curVer.GetValue("", ""))
            claves.Add("SOFTWARE\Microsoft\Office\" & strCurVer.Substring(strCurVer.LastIndexOf(".") + 1) & ".0\Access\Jet\4.0\Engines")
        End If
        claves.Add("Software\Microsoft\Office\12.0\Access\Access Connectivity Engine\Engines")
        For Each v As String In New String() {"11.0", "10.0", "9.0"}
            claves.Add("SOFTWARE\Microsoft\Office\" & v & "\Access\Jet\4.0\Engines")
        Next

        For Each strClave As String In claves
            For Each raiz As RegistryKey In New RegistryKey() {Registry.LocalMachine, Registry.CurrentUser}
                Dim regKey As RegistryKey = raiz.OpenSubKey(strClave, False)
                If regKey IsNot Nothing Then
                    Dim strMdw As String = CStr(regKey.GetValue("SystemDB", ""))
                    If IO.File.Exists(strMdw) Then Return strMdw
                    Dim strUsuario As String = IO.Path.Combine(Environ("USERPROFILE") & "", strMdw.TrimStart("\"c))
                    If strMdw <> "" AndAlso IO.File.Exists(strUsuario) Then Return strUsuario
                End If
            Next
        Next

        Dim rutaSeguridad As String = IO.Path.Combine(strRaizServidor, "Seguridad\Notarnet.Mdw")
        If IO.File.Exists(rutaSeguridad) Then Return rutaSeguridad
        Dim rutaSistema As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles), "System\SYSTEM.MDW")
        If IO.File.Exists(rutaSistema) Then Return rutaSistema
        Return ""
    End Function

End Class

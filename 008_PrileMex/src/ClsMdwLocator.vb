Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Finds the Access workgroup file (.mdw): the SystemDB of the installed Access or Jet engine in the
''' registry (machine, then user; also under the user's profile), else Seguridad\Notarnet.Mdw under
''' the server root, else System\SYSTEM.MDW under Common Program Files. Throws when none exists.
''' </summary>
Friend Class ClsMdwLocator

    Public Function GetMdwLocation(ByVal strRaizServidor As String) As String
        Dim claves As New List(Of String)
        Dim curVer As RegistryKey = Registry.ClassesRoot.OpenSubKey("Access.Application\CurVer")
        If curVer IsNot Nothing Then
            Dim strCurVer As String = CStr(curVer.GetValue("", ""))
            claves.Add("SOFTWARE\Microsoft\Office\" & strCurVer.Substring(strCurVer.LastIndexOf(".") + 1) & ".0\Access\Jet\4.0\Engines")
        End If
        claves.Add("Software\Microsoft\Office\12.0\Access\Access Connectivity Engine\Engines")
        For version As Integer = 11 To 9 Step -1
            claves.Add("SOFTWARE\Microsoft\Office\" & version & ".0\Access\Jet\4.0\Engines")
        Next
        For Each clave As String In claves
            For Each raiz As RegistryKey In New RegistryKey() {Registry.LocalMachine, Registry.CurrentUser}
                Dim regKey As RegistryKey = raiz.OpenSubKey(clave, False)
                If regKey Is Nothing Then Continue For
                Dim strMdw As String = CStr(regKey.GetValue("SystemDB", ""))
                If strMdw <> "" AndAlso File.Exists(strMdw) Then Return strMdw
                Dim strEnPerfil As String = Path.Combine(Environ("USERPROFILE") & "", strMdw)
                If strMdw <> "" AndAlso File.Exists(strEnPerfil) Then Return strEnPerfil
            Next
        Next
        Dim strSeguridad As String = Path.Combine(strRaizServidor & "", "Seguridad\Notarnet.Mdw")
        If File.Exists(strSeguridad) Then Return strSeguridad
        Dim strSistema As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles), "System\SYSTEM.MDW")
        If File.Exists(strSistema) Then Return strSistema
        Throw New Exception("No se ha podido localizar la ubicación del grupo de trabajo actual")
    End Function
End Class

' Registers or unregisters COM in-process server DLLs, checks whether a DLL exports
' DllRegisterServer, and finds the file behind a registered class name in HKEY_CLASSES_ROOT.
' Register and Unregister both go through RegisterServer, which loads the DLL and calls the chosen
' export. ObtenerPathDeActiveX follows the class name to its CLSID and then to that CLSID's
' InprocServer32 key. Registry reads go through ClsRegistroWindows, whose methods return False on
' a query failure and hand their results back through ByRef arguments.
Option Compare Text
Imports System.Runtime.InteropServices
Public Class ClsActiveX

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The export's HRESULT is compared with this, so only S_OK counts as success and any other
    ''' code, positive ones included, yields False.
    ''' </summary>
    Private Const ERROR_SUCCESS As Short = 0S

    <DllImport("kernel32.dll", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Shared Function LoadLibrary(lpFileName As String) As IntPtr
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Shared Function FreeLibrary(hModule As IntPtr) As Boolean
    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function GetProcAddress(hModule As IntPtr, procName As String) As IntPtr
    End Function

    <UnmanagedFunctionPointer(CallingConvention.StdCall)>
    Private Delegate Function DllRegisterServerInvoker() As Integer

    ''' <summary>
    ''' Both ByRef parameters are only read. The result is False when the DLL cannot be loaded or
    ''' lacks the requested export, and otherwise reflects the export's return code.
    ''' </summary>
    Private Function RegisterServer(ByRef DllServerPath As String, ByRef bRegister As Boolean) As Boolean

        Dim hLib As IntPtr = IntPtr.Zero
        Dim procAddress As IntPtr = IntPtr.Zero


        Try

            hLib = LoadLibrary(DllServerPath)
            If hLib = IntPtr.Zero Then
                Return False
            End If

            If bRegister = True Then
                procAddress = GetProcAddress(hLib, "DllRegisterServer")
            Else
                procAddress = GetProcAddress(hLib, "DllUnregisterServer")
            End If


            If procAddress = IntPtr.Zero Then
                Return False
            End If

            ' One delegate type serves both exports, because DllRegisterServer and
            ' DllUnregisterServer both take no arguments and return an HRESULT.
            Dim RegDll = DirectCast(Marshal.GetDelegateForFunctionPointer(procAddress, GetType(DllRegisterServerInvoker)), DllRegisterServerInvoker)
            Return (RegDll() = ERROR_SUCCESS)

        Catch ex As Exception
            Throw ex
        Finally
            ' The Finally block also runs after the early Return False for a missing export, so
            ' every successful LoadLibrary is matched by a FreeLibrary. It runs only after the
            ' export has returned, so the code stays mapped during the call.
            If hLib <> IntPtr.Zero Then
                Call FreeLibrary(hLib)
            End If
        End Try

    End Function

    Public Function Register(strPath As String) As Boolean
        Return RegisterServer(strPath, True)
    End Function

    Public Function Unregister(strPath As String) As Boolean
        Return RegisterServer(strPath, False)
    End Function

    Public Function IsDllActiveX(dllFilePath As String) As Boolean

        ' Loading the DLL runs its initialisation code. A file that cannot be loaded is reported
        ' as not ActiveX rather than raising an error.
        Dim [lib] As IntPtr = LoadLibrary(dllFilePath)
        If [lib] = IntPtr.Zero Then
            Return False
        End If
        Dim proc As IntPtr = GetProcAddress([lib], "DllRegisterServer")
        ' After the free, proc is only compared with zero and never called.
        FreeLibrary([lib])

        Return (proc <> IntPtr.Zero)

    End Function

    ''' <summary>
    ''' Returns True with an empty strPath when the class key does not exist. Returns False with
    ''' strMensajeError set for registry errors or an incomplete registration.
    ''' </summary>
    Public Function ObtenerPathDeActiveX(strClase As String, ByRef strPath As String, ByRef strMensajeError As String) As Boolean

        Dim objRegWin As VelraNo.ClsRegistroWindows = New ClsRegistroWindows
        Dim bClassesRootDeMaquina As Boolean = False
        Dim bExisteCLSID As Boolean = False
        Dim strCLSID As String = String.Empty


        strPath = String.Empty

        If objRegWin.RegKey_Exists(Microsoft.Win32.RegistryHive.ClassesRoot, strClase, bClassesRootDeMaquina, Microsoft.Win32.RegistryView.Default) = False Then
            strMensajeError = "Se ha producido un error consultando el registro para comprobar la existencia de la clave HKEY_CLASSES_ROOT\" & strClase
            Return False
        End If

        ' Here the flag holds whether the class key exists. It is reused below for the
        ' InprocServer32 key.
        If bClassesRootDeMaquina = False Then
            'No está instalado el activeX entonces salimo. El error no es error para nuestra gestión
            Return True
        End If


        If objRegWin.RegEntry_Exists(Microsoft.Win32.RegistryHive.ClassesRoot, strClase & "\Clsid", "", bExisteCLSID, Microsoft.Win32.RegistryView.Default) = False Then
            strMensajeError = "Se ha producido un error consultando el registro de Windows para obtener el CLSID de " & strClase
            Return False
        End If

        If bExisteCLSID = False Then
            strMensajeError = "Error inesperado. La rama del registro HKEY_CLASSES_ROOT\" & strClase & " no contiene una subrama CLSID"
            Return False
        End If

        If objRegWin.RegEntry_GetValueSZ(Microsoft.Win32.RegistryHive.ClassesRoot, strClase & "\Clsid", "", strCLSID, Microsoft.Win32.RegistryView.Default) = False Then
            strMensajeError = "Error recuperando el valor HKEY_CLASSES_ROOT\" & strClase & "\Clsid"
            Return False
        End If

        ' The default value of the class's Clsid subkey is the CLSID in braces, e.g. "{…}", which
        ' gives CLSID\{…}\InprocServer32.
        Dim strRamaClsid As String = "CLSID\" & strCLSID & "\InprocServer32"

        If objRegWin.RegKey_Exists(Microsoft.Win32.RegistryHive.ClassesRoot, strRamaClsid, bClassesRootDeMaquina, Microsoft.Win32.RegistryView.Default) = False Then
            strMensajeError = "Se ha producido un error consultando el registro para comprobar la existencia de la clave HKEY_CLASSES_ROOT\" & strRamaClsid
            Return False
        End If

        If bClassesRootDeMaquina = False Then
            strMensajeError = "Error inesperado. La rama del registro HKEY_CLASSES_ROOT\" & strRamaClsid & " no existe"
            Return False
        End If

        If objRegWin.RegEntry_Exists(Microsoft.Win32.RegistryHive.ClassesRoot, strRamaClsid, "Assembly", bExisteCLSID, Microsoft.Win32.RegistryView.Default) = False Then
            strMensajeError = "Error comprobando si existe la entrada 'Assembly'"
            Return False
        End If

        If bExisteCLSID = True Then
            If objRegWin.RegEntry_GetValueSZ(Microsoft.Win32.RegistryHive.ClassesRoot, strRamaClsid, "CodeBase", strPath, Microsoft.Win32.RegistryView.Default) = False Then
                strMensajeError = "Error recuperando el valor de la clave HKEY_CLASSES_ROOT\" & strRamaClsid
                Return False
            End If
            strPath = Replace(strPath, "file:///", "")
        Else
            If objRegWin.RegEntry_GetValueSZ(Microsoft.Win32.RegistryHive.ClassesRoot, strRamaClsid, "", strPath, Microsoft.Win32.RegistryView.Default) = False Then
                strMensajeError = "Error recuperando el valor de la clave HKEY_CLASSES_ROOT\" & strRamaClsid
                Return False
            End If
        End If

        Return True

    End Function

End Class 'del proceso

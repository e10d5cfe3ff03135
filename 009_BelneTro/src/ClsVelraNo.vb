' Serves as a COM-visible entry point to the library: it reports the library's identity and hands
' out new helper objects. Nombre, AssemblyName and Path read the executing assembly through
' reflection, and Version reads the product version from the file that Path names. Each factory
' method builds a fresh instance and returns it through its IBelneTro interface type, so clients
' depend only on the interfaces.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Diagnostics

Imports IBelneTro
Imports IVelraNo_3_0_0
Imports IVelraNo_3_0_1
Imports IVelraNo_3_0_2

''' <summary>
''' The three GUIDs are the COM class, interface and events IDs; changing any of them breaks clients
''' registered against the current ones.
''' </summary>
<Microsoft.VisualBasic.ComClass("685C80A3-9885-402B-AA34-AB201F21AE34", _
                                "97D3DAE5-F280-4DE7-BEF1-FD4CDC3A742C", _
                                "5FD8831E-9112-4EBC-AE21-9378220268EF")> _
Public Class ClsVelraNo
    Implements IBelneTro.ClsVelraNo

#Region " Propiedades Internas de la librería "


    Public ReadOnly Property Nombre() As String Implements IBelneTro.ClsVelraNo.Nombre
        Get
            Dim strTempNombre As String = Reflection.Assembly.GetExecutingAssembly().FullName
            Return strTempNombre.Substring(0, strTempNombre.IndexOf(","))
        End Get
    End Property
    Public ReadOnly Property Version() As String Implements IBelneTro.ClsVelraNo.Version
        Get
            ' This is the ProductVersion from the file's Win32 version resource, which can differ
            ' from the assembly version inside FullName.
            Return FileVersionInfo.GetVersionInfo(Path).ProductVersion.Trim
        End Get
    End Property
    Public ReadOnly Property AssemblyName() As String Implements IBelneTro.ClsVelraNo.AssemblyName
        Get
            Return Reflection.Assembly.GetExecutingAssembly().FullName
        End Get
    End Property
    Public ReadOnly Property Path() As String Implements IBelneTro.ClsVelraNo.Path
        Get
            ' GetExecutingAssembly refers to this library, not the calling program, so this is the
            ' path of this DLL on disk.
            Return Reflection.Assembly.GetExecutingAssembly().Location
        End Get
    End Property

#End Region

#Region " Métodos Expuestos"

    Function NewClsIni(ByVal strPathIni As String) As IBelneTro.ClsIni _
    Implements IBelneTro.ClsVelraNo.NewClsIni
        ' The INI path goes to the ClsIni constructor unchecked; any validation happens there.
        Return New ClsIni(strPathIni)
    End Function

    Function NewClsPath() As IBelneTro.ClsPath _
    Implements IBelneTro.ClsVelraNo.NewClsPath
        ' None of these factories caches anything, so each call yields a separate object.
        Return New ClsPath()
    End Function

    Function NewClsVersionString() As IBelneTro.ClsVersionString _
    Implements IBelneTro.ClsVelraNo.NewClsVersionString
        Return New ClsVersionString()
    End Function

    Function NewClsFtp() As IBelneTro.ClsFtp _
    Implements IBelneTro.ClsVelraNo.NewClsFtp
        Return New ClsFtp()
    End Function
    
    Function NewClsHash() As IBelneTro.ClsHash _
    Implements IBelneTro.ClsVelraNo.NewClsHash
        Return New ClsHash()
    End Function

    Function NewClsIsxdl() As IBelneTro.ClsIsxdl _
    Implements IBelneTro.ClsVelraNo.NewClsIsxdl
        Return New ClsIsxdl()
    End Function

    Function NewClsFileOP() As IBelneTro.ClsFileOP _
    Implements IBelneTro.ClsVelraNo.NewClsFileOP
        Return New ClsFileOP()
    End Function

    Function NewClsArchivos() As IBelneTro.ClsArchivos _
    Implements IBelneTro.ClsVelraNo.NewClsArchivos
        Return New ClsArchivos()
    End Function

    Function NewClsCarpetas() As IBelneTro.ClsCarpetas _
    Implements IBelneTro.ClsVelraNo.NewClsCarpetas
        Return New ClsCarpetas()
    End Function

    Function NewClsInfoSO() As IBelneTro.ClsInfoSO _
    Implements IBelneTro.ClsVelraNo.NewClsInfoSO
        Return New ClsInfoSO()
    End Function

    Function NewClsLog() As IBelneTro.ClsLog _
    Implements IBelneTro.ClsVelraNo.NewClsLog
        Return New ClsLog()
    End Function

    Function NewClsStrings() As IBelneTro.ClsStrings _
    Implements IBelneTro.ClsVelraNo.NewClsStrings
        Return New ClsStrings()
    End Function

    Function NewClsActiveX() As IBelneTro.ClsActiveX _
    Implements IBelneTro.ClsVelraNo.NewClsActiveX
        Return New ClsActiveX()
    End Function

    Function NewClsControlesImaging() As IBelneTro.ClsControlesImaging _
    Implements IBelneTro.ClsVelraNo.NewClsControlesImaging
        Return New ClsControlesImaging()
    End Function

#End Region

End Class
''' UPDATES
''' 
''' 06-09-2008 Lunes : v2.0.1.250    : Release ClsVelraNo
''' 

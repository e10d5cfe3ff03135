' Exposes a COM-visible directory administrator whose settings live in the
' "AdministradorDirectorios" section of the ini reached through the folders object given to its
' constructor. Entrada hands out one entry object per fixed directory, built on first request and
' cached. Each entry keeps a reference back to this class and reads and writes its own keys
' through InisLorvivex. UsedFlag uses the same section, while the remaining functions are
' stateless path helpers over System.IO that never touch the ini.
Imports IPrileMex

<ComClass("8B0EAD51-6E39-41D5-A9E4-27C0A45ADD05", "032BD63C-DA08-4D4F-94A9-B40BFB3D4043", "2B2DFCE8-AE74-4427-8772-21BA506CB8E2")> _
Public Class ClsAdministradorDirectorios
    Implements IAdministradorDirectorios

    ''' <summary>
    ''' The only route to the ini, used by UsedFlag and by every entry through InisLorvivex; it is
    ''' set once, by the constructor.
    ''' </summary>
    Private _carpetasELorvivex As ClsCarpetasENotarnet

    ''' <summary>
    ''' Friend, so only code in this assembly can create an administrator.
    ''' </summary>
    Friend Sub New(ByVal carpetasELorvivex As ClsCarpetasENotarnet)
        _carpetasELorvivex = carpetasELorvivex
    End Sub


    ''' <summary>
    ''' Keyed by the enum value converted to Integer, so repeated requests for the same directory
    ''' return the same entry object.
    ''' </summary>
    Private _Entradas As New Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)

    Public ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As IAdministradorDirectorios_Entrada Implements IAdministradorDirectorios.Entrada
        Get
            If Not _Entradas.ContainsKey(idx) Then
                _Entradas.Add(idx, _
                              New ClsAdministradorDirectorios_Entrada(Me, idx))
            End If
            Return _Entradas(idx)
        End Get
    End Property


    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _carpetasELorvivex.InisNotarnet
        End Get
    End Property


    Public Property UsedFlag() As String Implements IAdministradorDirectorios.UsedFlag
        Get
            ' A missing key yields "" rather than an error.
            Return InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", _
                                             "UsedFlag", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", _
                                             "UsedFlag", _
                                             value)
        End Set
    End Property
    ' Nombre de la carpeta (su último componente)
    Public Function Nombre(ByVal pathCarpeta As String) As String Implements IAdministradorDirectorios.Nombre
        ' The trailing backslash is trimmed because GetFileName of "C:\Datos\" returns "" while
        ' "C:\Datos" gives "Datos"; forward slashes are not trimmed.
        Return IO.Path.GetFileName(pathCarpeta.TrimEnd("\"c))
    End Function

    ' Ruta completa de la carpeta
    Public Function NombreLargo(ByVal pathCarpeta As String) As String Implements IAdministradorDirectorios.NombreLargo
        ' A relative path is resolved against the process's current directory.
        Return IO.Path.GetFullPath(pathCarpeta)
    End Function

    ' Carpeta que contiene a la carpeta ("" en una raíz)
    Public Function Padre(ByVal pathCarpeta As String) As String Implements IAdministradorDirectorios.Padre
        ' Without the trim, GetParent("C:\Datos\") would return "C:\Datos" itself rather than
        ' "C:\".
        Dim dirPadre As IO.DirectoryInfo = IO.Directory.GetParent(pathCarpeta.TrimEnd("\"c))
        Return If(dirPadre Is Nothing, "", dirPadre.FullName)
    End Function

    ' Unidad o raíz física de la carpeta
    Public Function RaizFisica(ByVal pathCarpeta As String) As String Implements IAdministradorDirectorios.RaizFisica
        ' Expanding first gives relative paths a root: "Datos" with current directory "D:\x"
        ' yields "D:\".
        Return IO.Path.GetPathRoot(IO.Path.GetFullPath(pathCarpeta))
    End Function

    ' Subcarpetas cuyo nombre encaja con Busqueda
    Public Function Directorios(ByVal pathCarpeta As String, Optional ByVal Busqueda As String = "*") As IEnumerable(Of String) Implements IAdministradorDirectorios.Directorios
        ' Lists only immediate subfolders, returned as full paths built on pathCarpeta, and the
        ' pattern accepts * and ? wildcards.
        Return IO.Directory.GetDirectories(pathCarpeta, Busqueda)
    End Function
End Class

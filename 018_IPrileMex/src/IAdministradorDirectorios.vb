Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The fixed Guid gives COM clients a stable interface identifier; changing it breaks any binary
''' already bound to this interface.
''' </summary>
<Guid("9A86D660-0BC9-4add-8FE5-F7C7FDDE23FA")> _
Public Interface IAdministradorDirectorios
    ''' <summary>
    ''' Read-only and indexed by an AdmDirDirectoriosFijos value rather than by a path, so lookups
    ''' are limited to members of that enumeration.
    ''' </summary>
    ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As IAdministradorDirectorios_Entrada
    Property UsedFlag() As String
    Function Nombre(ByVal pathCarpeta As String) As String
    Function NombreLargo(ByVal pathCarpeta As String) As String
    Function Padre(ByVal pathCarpeta As String) As String
    Function RaizFisica(ByVal pathCarpeta As String) As String
    ''' <summary>
    ''' Busqueda defaults to "*", so omitting it matches every directory name.
    ''' </summary>
    Function Directorios(ByVal pathCarpeta As String, Optional ByVal Busqueda As String = "*") As IEnumerable(Of String)
End Interface

' Exposes directory settings kept in the AdministradorDirectorios section of the Notaruta ini,
' reached through the parent link. ClsAdministradorDirectorios hands out one entry object per id,
' creating it on first request and caching it. Each entry reads and writes its name, path and
' extension keys directly in the ini on every access, so it holds nothing in memory but its id.
Imports System.Runtime.InteropServices

<ComVisible(True)> <ComClass("D38F6078-C5F8-4976-AC66-0AF8E01E6F62", "F1625CE9-EC2A-4E2F-96D3-741D0B43B700", _
    "E1080ECD-38CC-4981-86B7-BD6D19D49266")> _
Public Class ClsAdministradorDirectorios
    Implements IWelveMex.ClsAdministradorDirectorios

#Region "Constructor de la clase"
    Public Sub New(parent As ClsEnlaceNotarnet)
        _Parent = parent
    End Sub
    Private _Parent As ClsEnlaceNotarnet
    ''' <summary>
    ''' Entry objects cached by id. They hold no values, only the id used to build the ini keys.
    ''' </summary>
    Private _Entradas As New Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)
#End Region

#Region "Métodos miembro de la clase"
    Public ReadOnly Property Entrada(idx As IWelveMex.AdmDirDirectoriosFijos) As IWelveMex.ClsAdministradorDirectorios_Entrada Implements IWelveMex.ClsAdministradorDirectorios.Entrada
        Get
            ' Creates the entry on first request, so repeated calls with the same id return the
            ' same object.
            If Not _Entradas.ContainsKey(idx) Then _Entradas.Add(idx, New ClsAdministradorDirectorios_Entrada(Me, idx))
            Return _Entradas(idx)
        End Get
    End Property
#End Region

#Region "Accesos rápidos a iniCollection referidos al ámbito de la clase"
    <ComVisible(False)> Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Interface ClsAdministradorDirectorios"
    ''' <summary>
    ''' Stored in the same ini section as the directory entries. Reading returns an empty string
    ''' when the key is missing.
    ''' </summary>
    Public Property UsedFlag As String Implements IWelveMex.ClsAdministradorDirectorios.UsedFlag
        Get
            Return InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "UsedFlag", "")
        End Get
        Set(value As String)
            InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "UsedFlag", value)
        End Set
    End Property

#End Region
End Class

<ComVisible(True)> <ComClass("9C93A105-3611-46F8-A389-F39135657C6F", "971622D8-1EEC-4888-98B4-E93A84C8A122", "4BC5884A-68D3-468C-86DE-6887FE8F7CBD")> _
Public Class ClsAdministradorDirectorios_Entrada
    Implements IWelveMex.ClsAdministradorDirectorios_Entrada

    Private _AdmDir As ClsAdministradorDirectorios = Nothing
    Private _Id As Integer = 0
    Public Sub New(admDir As ClsAdministradorDirectorios, id As Integer)
        _AdmDir = admDir
        _Id = id
    End Sub

#Region "Interface ClsAdministradorDirectorios_Entrada"
    ' Nombre del directorio 
    Public Property Nombre As String Implements IWelveMex.ClsAdministradorDirectorios_Entrada.Nombre
        Get
            ' Keys are the prefix followed by the id, so an entry with id 3 reads DirName3. A
            ' missing key yields an empty string.
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirName" & _Id, "")
        End Get
        Set(value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirName" & _Id, value)
        End Set
    End Property

    ' Path (ruta) del directorio
    Public Property Path As String Implements IWelveMex.ClsAdministradorDirectorios_Entrada.Path
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirPath" & _Id, "")
        End Get
        Set(value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirPath" & _Id, value)
        End Set
    End Property

    ' Extensión (mientras no tenga otro uso, opcional, para buscar lista/borrar obsoletos)
    Public Property Extension As String Implements IWelveMex.ClsAdministradorDirectorios_Entrada.Extension
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirExt" & _Id, "")
        End Get
        Set(value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirExt" & _Id, value)
        End Set
    End Property

    ''' <summary>
    ''' True only when the id equals one of the values of AdmDirDirectoriosFijos. An entry built
    ''' from any other integer through the public constructor returns False.
    ''' </summary>
    Public ReadOnly Property EsFija As Boolean Implements IWelveMex.ClsAdministradorDirectorios_Entrada.EsFija
        Get
            For Each n As Integer In [Enum].GetValues(GetType(IWelveMex.AdmDirDirectoriosFijos))
                If _Id = n Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property
#End Region
End Class

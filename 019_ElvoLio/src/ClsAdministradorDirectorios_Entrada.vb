' Wraps one numbered directory entry kept in the Notaruta settings under the
' AdministradorDirectorios section. Name, path and extension are not held in memory. Each property
' builds its key from a fixed prefix plus the id and reads or writes it on every access, so two
' objects with the same id see and change the same values. EsFija reports whether the id matches a
' defined AdmDirDirectoriosFijos value.
Imports System.Runtime.InteropServices

<ComClass(ClsAdministradorDirectorios_Entrada.ClassId, ClsAdministradorDirectorios_Entrada.InterfaceId, ClsAdministradorDirectorios_Entrada.EventsId)> _
Public Class ClsAdministradorDirectorios_Entrada

#Region "Construcción del ClassID"
    Public Const ClassId As String = "ED4D49D8-57B9-49E5-A17A-22F063595ABC"
    Public Const InterfaceId As String = "68F0CAEE-FCC6-46FE-B400-E41252390ED3"
    Public Const EventsId As String = "494C1144-FE2B-45E9-8C28-F86349606DDD"
#End Region

#Region "Constructor y Destructor de Clase"
    Public Sub New(ByVal admDir As ClsAdministradorDirectorios, ByVal id As Integer)
        _AdmDir = admDir
        _Id = id
    End Sub
#End Region

    Private _AdmDir As ClsAdministradorDirectorios = Nothing
    ''' <summary>
    ''' For an Integer, Nothing means 0; the constructor always overwrites it.
    ''' </summary>
    Private _Id As Integer = Nothing


    Public Property Nombre() As String
        Get
            ' Key example: with id 3 this reads DirName3, and the properties below use DirPath3
            ' and DirExt3 the same way.
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirName" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirName" & _Id, value)
        End Set
    End Property

    Public Property Path() As String
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirPath" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirPath" & _Id, value)
        End Set
    End Property

    Public Property Extension() As String
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirExt" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirExt" & _Id, value)
        End Set
    End Property

    ReadOnly Property EsFija() As Boolean
        Get
            ' Compares the id with each defined enum value converted to Integer. A number that is
            ' not a defined member returns False, even if it was cast to the enum type when passed
            ' to Entrada. For example, with members 0 and 1, an id of 5 returns False.
            For Each iFija As Integer In [Enum].GetValues(GetType(AdmDirDirectoriosFijos))
                If _Id = iFija Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property

End Class

' Exposes one directory entry whose name, path and extension live as keys in section
' "AdministradorDirectorios" of the owner's Notaruta store, each key suffixed with the entry's
' number. Nothing is cached: every get and set goes straight to that store, so a change made
' elsewhere shows on the next read.
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("C46B5055-68F3-4E82-9696-F2423D07B367", "D55CEF9A-F5E0-41CE-B633-DB6F401DF303", "22682D9C-6BA0-4F0A-A84D-0D8B61D5B1AF")> _
Public Class ClsAdministradorDirectorios_Entrada
    Implements ISollaRa.ClsAdministradorDirectorios_Entrada


#Region "Constructores"
    Public Sub New(ByVal admDir As ClsAdministradorDirectorios, ByVal id As Integer)
        ' id becomes the suffix of every key this entry reads and writes, and it is not checked
        ' here.
        _AdmDir = admDir : _Id = id
    End Sub
#End Region

    Private _AdmDir As ClsAdministradorDirectorios = Nothing
    Private _Id As Integer = 0

    Public Property Nombre As String Implements ISollaRa.ClsAdministradorDirectorios_Entrada.Nombre
        Get
            ' For id 3 this reads key "DirName3", and a missing key gives "".
            Return _AdmDir.InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", "DirName" & _Id, "")
        End Get
        Set(value As String)
            _AdmDir.InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", "DirName" & _Id, value)
        End Set
    End Property

    Public Property Path As String Implements ISollaRa.ClsAdministradorDirectorios_Entrada.Path
        Get
            Return _AdmDir.InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", "DirPath" & _Id, "")
        End Get
        Set(value As String)
            _AdmDir.InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", "DirPath" & _Id, value)
        End Set
    End Property

    Public Property Extension As String Implements ISollaRa.ClsAdministradorDirectorios_Entrada.Extension
        Get
            Return _AdmDir.InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", "DirExt" & _Id, "")
        End Get
        Set(value As String)
            _AdmDir.InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", "DirExt" & _Id, value)
        End Set
    End Property

    Public ReadOnly Property EsFija As Boolean Implements ISollaRa.ClsAdministradorDirectorios_Entrada.EsFija
        Get
            ' True only when the id equals a value declared in AdmDirDirectoriosFijos, so entries
            ' made from any other number report False.
            For Each it As Integer In [Enum].GetValues(GetType(ISollaRa.AdmDirDirectoriosFijos))
                If _Id = it Then Return True
            Next
            Return False
        End Get
    End Property
End Class

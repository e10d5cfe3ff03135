' Represents one directory entry identified by an integer id, and persists its name, path and
' extension as keys DirName, DirPath and DirExt followed by the id in the
' "AdministradorDirectorios" section. Nothing is cached: every get and set goes straight to the
' ini through the owning administrator.
Imports IPrileMex

<ComClass("3854A175-ADF1-4A10-B369-F2E5064C1EBE", "B32D0C2F-8F38-4573-8BEF-8871B669F931", "E4810927-FF30-4FA8-89B4-66AC47D4ACEF")> _
Public Class ClsAdministradorDirectorios_Entrada
    Implements IAdministradorDirectorios_Entrada


    Private _AdmDir As ClsAdministradorDirectorios = Nothing
    ''' <summary>
    ''' Suffix for the ini keys; id 3 gives "DirName3", "DirPath3" and "DirExt3".
    ''' </summary>
    Private _Id As Integer = 0

    ''' <summary>
    ''' Public, unlike the administrator's constructor, so entries with any id can be built outside
    ''' the administrator's cache.
    ''' </summary>
    Public Sub New(ByVal admDir As ClsAdministradorDirectorios, ByVal id As Integer)
        _AdmDir = admDir
        _Id = id
    End Sub


    Public Property Nombre() As String Implements IAdministradorDirectorios_Entrada.Nombre
        Get
            ' Returns "" when the key is absent.
            Return _AdmDir.InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", _
                                                 "DirName" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", _
                                                     "DirName" & _Id, value)
        End Set
    End Property

    Public Property Path() As String Implements IAdministradorDirectorios_Entrada.Path
        Get
            Return _AdmDir.InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", _
                                                 "DirPath" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", _
                                                     "DirPath" & _Id, value)
        End Set
    End Property

    Public Property Extension() As String Implements IAdministradorDirectorios_Entrada.Extension
        Get
            Return _AdmDir.InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", _
                                                 "DirExt" & _Id, "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", _
                                                     "DirExt" & _Id, value)

        End Set
    End Property

    Public ReadOnly Property EsFija() As Boolean Implements IAdministradorDirectorios_Entrada.EsFija
        Get
            ' True only when the id equals a defined AdmDirDirectoriosFijos value, so ids created
            ' through the public constructor or cast from an undefined enum number give False.
            For Each fija As Integer In System.Enum.GetValues(GetType(AdmDirDirectoriosFijos))
                If _Id = fija Then Return True
            Next
            Return False
        End Get
    End Property
End Class

' Reads and writes one directory's name, path and extension in the "AdministradorDirectorios"
' section of Notaruta. The keys are made by appending the entry's numeric id to a fixed prefix, so
' id 3 uses DirName3, DirPath3 and DirExt3. All ini access goes through the owning administrator's
' InisNotarnet. EsFija tells whether the id equals a value of AdmDirDirectoriosFijos.
Option Explicit On 
Option Strict On

<ComClass(ClsAdministradorDirectorios_Entrada.ClassId, ClsAdministradorDirectorios_Entrada.InterfaceId, ClsAdministradorDirectorios_Entrada.EventsId)> _
Public Class ClsAdministradorDirectorios_Entrada

#Region "GUID de COM"
    Public Const ClassId As String = "5e6be2f7-3921-4480-8125-f45964592b10"
    Public Const InterfaceId As String = "67f67b3f-da9e-44eb-b745-602bb4b4ca99"
    Public Const EventsId As String = "25a41059-2455-4861-9294-7237af5cb654"
#End Region

    Dim _AdmDir As ClsAdministradorDirectorios = Nothing
    ''' <summary>
    ''' This id is the suffix of every key the entry touches, so two entries with the same id share
    ''' the same ini values.
    ''' </summary>
    Dim _Id As Integer = 0

    Public Sub New(ByVal admDir As ClsAdministradorDirectorios, ByVal id As Integer)
        _AdmDir = admDir
        _Id = id
    End Sub

    Public Property Nombre() As String
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirName" + CStr(_Id), "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirName" + CStr(_Id), value)
        End Set
    End Property

    Public Property Path() As String
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirPath" + CStr(_Id), "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirPath" + CStr(_Id), value)
        End Set
    End Property

    Public Property Extension() As String
        Get
            Return _AdmDir.InisNotarnet.Notaruta.ReadEntry("AdministradorDirectorios", "DirExt" + CStr(_Id), "")
        End Get
        Set(ByVal value As String)
            _AdmDir.InisNotarnet.Notaruta.WriteEntry("AdministradorDirectorios", "DirExt" + CStr(_Id), value)
        End Set
    End Property

    ReadOnly Property EsFija() As Boolean
        Get
            ' Scans every value of the enum and returns True on the first match. Entries created
            ' through the administrator's Entrada property get their id from this enum, so they
            ' report True.
            For Each itm As Integer In System.Enum.GetValues(GetType(AdmDirDirectoriosFijos))
                If _Id = itm Then Return True
            Next
            Return False
        End Get
    End Property


End Class

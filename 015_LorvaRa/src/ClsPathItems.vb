' Holds the parts of a file path as four independent string properties for COM clients. Nothing
' here splits or joins a path, so callers fill in and read the parts themselves.
Imports System.Runtime.InteropServices
<ComClass(ClsPathItems.ClassId, ClsPathItems.InterfaceId, ClsPathItems.EventsId)> _
Public Class ClsPathItems

#Region "COM GUIDs"
    Public Const ClassId As String = "97bc9b87-cd25-4ab3-943f-6cb7b0090381"
    Public Const InterfaceId As String = "c4fb212d-d727-47ff-b3a3-54f19a1fb8d0"
    Public Const EventsId As String = "e1a3f45f-3951-49c3-97d6-f66a49a079f1"
#End Region

    ''' <summary>
    ''' Drive, Directory and FileName start as empty strings, but Extension stays Nothing until it
    ''' is assigned.
    ''' </summary>
    Sub New()
        _Drive = ""
        _Directory = ""
        _FileName = ""
    End Sub
    Private _Drive As String
    Property Drive() As String
        Get
            Return _Drive
        End Get
        Set(ByVal value As String)
            _Drive = value
        End Set
    End Property
    Private _Directory As String
    Property Directory() As String
        Get
            Return _Directory
        End Get
        Set(ByVal value As String)
            _Directory = value
        End Set
    End Property
    Private _FileName As String
    Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property
    Private _Extension As String
    Property Extension() As String
        Get
            Return _Extension
        End Get
        Set(ByVal value As String)
            _Extension = value
        End Set
    End Property
End Class

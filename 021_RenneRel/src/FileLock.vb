' Exposes a lock object to COM. FileLock owns one ClsFileLock and forwards its path, status and
' lock calls to it. Because the lock state lives in that inner instance, a client must call TryGet
' and FreeLock on the same FileLock object.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo


<ComClass(FileLock.ClassId, FileLock.InterfaceId, FileLock.EventsId)> _
Public Class FileLock

#Region "GUID de COM"
    Public Const ClassId As String = "3024e475-c9f4-4a64-ab67-95a23479f3d0"
    Public Const InterfaceId As String = "2fe098ca-26b7-4052-8e8d-cd09bbb42c85"
    Public Const EventsId As String = "2952b614-6356-43c8-a1d6-15126e690670"
#End Region

    ' Campos
    Private _obj As ClsFileLock = Nothing

    ' Métodos
    Public Sub New()
        _obj = New ClsFileLock
    End Sub
    ''' <summary>
    ''' Passes the path straight to the inner constructor. With the parameterless New, the path can
    ''' instead be assigned later through Path.
    ''' </summary>
    Public Sub New(ByVal lockFilePath As String)
        _obj = New ClsFileLock(lockFilePath)
    End Sub

    ' Propiedades
    Public Property Path() As String
        Get
            Return _obj.Path
        End Get
        Set(ByVal value As String)
            _obj.Path = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only here; it only reports the inner object's current value.
    ''' </summary>
    Public ReadOnly Property LockAcquired() As Boolean
        Get
            Return _obj.LockAcquired
        End Get
    End Property

    Public Function TryGet() As Boolean
        Return _obj.TryGet
    End Function

    Public Sub FreeLock()
        _obj.FreeLock()
    End Sub
End Class

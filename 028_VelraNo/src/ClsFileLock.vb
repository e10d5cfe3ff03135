Imports System.IO

''' <summary>
''' A lock between programs held as a file opened with no sharing: whoever opens it first has the
''' lock until FreeLock (or the end of the process), and others' TryGet fail meanwhile.
''' </summary>
Public Class ClsFileLock

    Private _stream As FileStream = Nothing

    Public Sub New()
    End Sub

    Public Sub New(ByVal lockFilePath As String)
        Path = lockFilePath
    End Sub

    Public Property Path As String

    Public ReadOnly Property LockAcquired As Boolean
        Get
            Return _stream IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' True when the lock is held, also when this object already held it.
    ''' </summary>
    Public Function TryGet() As Boolean

        If LockAcquired Then Return True
        Try
            _stream = New FileStream(Path, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
            Return True
        Catch ex As IOException
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Releases the lock; the file stays for the next one. Without the lock nothing happens.
    ''' </summary>
    Public Sub FreeLock()

        If Not LockAcquired Then Return
        _stream.Close()
        _stream = Nothing

    End Sub

End Class

' Exposes a configurable file operation to COM. FileOP holds one ClsFileOP, and all of its
' properties and methods read or change that instance. The operation methods take no arguments, so
' a caller first sets the option properties and fills the source and destination lists. Only then
' does it call MoveFiles, CopyFiles, DeleteFiles or RenameFiles.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo


<ComClass(FileOP.ClassId, FileOP.InterfaceId, FileOP.EventsId)> _
Public Class FileOP

#Region "GUID de COM"
    Public Const ClassId As String = "15d8815c-862c-478d-b6c7-4573babbca40"
    Public Const InterfaceId As String = "b1a8f205-f996-44bd-8c7c-9788d7667753"
    Public Const EventsId As String = "36144ec2-950a-40c6-9ffa-6a6c0ba09d62"
#End Region

    ' Campos
    Private _obj As ClsFileOP
    ' Métodos
    Public Sub New()
        _obj = New ClsFileOP
    End Sub

    ' Propiedades
    Public Property AllowUndo() As Boolean
        Get
            Return _obj.AllowUndo
        End Get
        Set(ByVal value As Boolean)
            _obj.AllowUndo = value
        End Set
    End Property

    Public Property ConfirmMakeDir() As Boolean
        Get
            Return _obj.ConfirmMakeDir
        End Get
        Set(ByVal value As Boolean)
            _obj.ConfirmMakeDir = value
        End Set
    End Property

    Public Property ConfirmOperation() As Boolean
        Get
            Return _obj.ConfirmOperation
        End Get
        Set(ByVal value As Boolean)
            _obj.ConfirmOperation = value
        End Set
    End Property

    Public Property CustomText() As String
        Get
            Return _obj.CustomText
        End Get
        Set(ByVal value As String)
            _obj.CustomText = value
        End Set
    End Property

    Public Property IncludeDirectories() As Boolean
        Get
            Return _obj.IncludeDirectories
        End Get
        Set(ByVal value As Boolean)
            _obj.IncludeDirectories = value
        End Set
    End Property

    ''' <summary>
    ''' The handle is stored and returned as a raw IntPtr with no check in this wrapper.
    ''' </summary>
    Public Property ParentWnd() As System.IntPtr
        Get
            Return _obj.ParentWnd
        End Get
        Set(ByVal value As IntPtr)
            _obj.ParentWnd = value
        End Set
    End Property

    Public Property RenameOnCollision() As Boolean
        Get
            Return _obj.RenameOnCollision
        End Get
        Set(ByVal value As Boolean)
            _obj.RenameOnCollision = value
        End Set
    End Property

    Public Property SilentMode() As Boolean
        Get
            Return _obj.SilentMode
        End Get
        Set(ByVal value As Boolean)
            _obj.SilentMode = value
        End Set
    End Property

    ''' <summary>
    ''' Runs with whatever options and file lists the inner instance holds at the moment of the
    ''' call. Nothing is passed per call, so the preparation steps must come first.
    ''' </summary>
    Public Function MoveFiles() As Boolean
        Return _obj.MoveFiles()
    End Function

    Public Function CopyFiles() As Boolean
        Return _obj.CopyFiles()
    End Function

    Public Function DeleteFiles() As Boolean
        Return _obj.DeleteFiles()
    End Function

    Public Function RenameFiles() As Boolean
        Return _obj.RenameFiles()
    End Function

    Public Sub ClearSourceFiles()
        _obj.ClearSourceFiles()
    End Sub

    ''' <summary>
    ''' sFilename is declared ByRef, unlike AddFiles, whose two paths are ByVal.
    ''' </summary>
    Public Sub AddSourceFile(ByRef sFilename As String)
        _obj.AddSourceFile(sFilename)
    End Sub

    Public Sub ClearDestFiles()
        _obj.ClearDestFiles()
    End Sub

    Public Sub AddDestFile(ByRef sFilename As String)
        _obj.AddDestFile(sFilename)
    End Sub

    Public Sub ClearFiles()
        _obj.ClearFiles()
    End Sub

    Public Sub AddFiles(ByVal sOrigin As String, ByVal sDestination As String)
        _obj.AddFiles(sOrigin, sDestination)
    End Sub
End Class

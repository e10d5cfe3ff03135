' Exposes the running assembly's name, version and expected DLL file path to COM callers, all read
' from My.Application.Info.
Imports System.Reflection
Imports System.IO

<ComClass(ClsVelraNo.ClassId, ClsVelraNo.InterfaceId, ClsVelraNo.EventsId)>
Public Class ClsVelraNo

    Public Const ClassId As String = "2e72ed78-9675-4c7e-acfb-54b031b69e45"
    Public Const InterfaceId As String = "a655ce08-9c54-4a03-bc85-730f3cc80114"
    Public Const EventsId As String = "5d8e171a-8fce-4c82-be9c-f10a48ced8e5"


    Public ReadOnly Property Nombre() As String
        Get
            Return My.Application.Info.AssemblyName
        End Get

    End Property



    Public ReadOnly Property Version() As String
        Get
            Return My.Application.Info.Version.ToString
        End Get

    End Property

    Public ReadOnly Property Path() As String
        Get
            ' The path is the application folder plus the assembly name with ".dll" appended; it
            ' is not checked that such a file exists.
            Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName) & ".dll"
        End Get
    End Property


End Class

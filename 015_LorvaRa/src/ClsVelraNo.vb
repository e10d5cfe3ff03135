' Reports the running assembly's name, version and expected file path to COM callers, all read
' from My.Application.Info.
Imports System.Reflection

<ComClass(ClsVelraNo.ClassId, ClsVelraNo.InterfaceId, ClsVelraNo.EventsId)> _
Public Class ClsVelraNo

#Region "*** Propiedades y Eventos para COM. No tocar. **************************************"
    Public Const ClassId As String = "14b5024a-149c-4249-bed8-1a75b90aee2c"
    Public Const InterfaceId As String = "b762ddcc-3a5a-4805-a627-e32ed171200a"
    Public Const EventsId As String = "0e22f9db-d864-4afc-85d0-50a0a5c9d56c"

#End Region

#Region "Inicializacion"
#End Region
#Region "Destrucción"
#End Region
#Region "Métodos"
#End Region

#Region "Propiedades"
    Public ReadOnly Property Nombre As String
        Get
            Return My.Application.Info.AssemblyName
        End Get
    End Property

    Public ReadOnly Property Version As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property

    Public ReadOnly Property Path As String
        Get
            ' The path is the application folder plus the assembly name plus ".dll", so "C:\app"
            ' and "Lib" give "C:\app\Lib.dll". The file is not checked to exist.
            Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName) & ".dll"
        End Get
    End Property

#End Region

#Region "Metodos"

#End Region
End Class

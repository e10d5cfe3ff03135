' Exposes folder operations to COM clients. Carpetas creates one ClsCarpetas in its constructor,
' forwards each call to it and returns the inner result unchanged. Only GetSpecialFolder does
' extra work, converting the COM-visible enum before the call.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo


<ComClass(Carpetas.ClassId, Carpetas.InterfaceId, Carpetas.EventsId)> _
Public Class Carpetas

#Region "GUID de COM"
    Public Const ClassId As String = "e420a3f0-8e80-4d1e-bfc2-5d9d35c3704f"
    Public Const InterfaceId As String = "201ee13f-585c-4c7c-9f50-44144b34068a"
    Public Const EventsId As String = "3fceece0-c775-4b86-acc6-397e219e32c2"
#End Region

    Private _obj As ClsCarpetas
    ''' <summary>
    ''' Inicializo
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        _obj = New ClsCarpetas
    End Sub


    Function Existe(ByVal strPath As String) As Boolean
        Return _obj.Existe(strPath)
    End Function
    ''' <summary>
    ''' strMensajeError is ByRef Object, so a value set by the inner call reaches the caller's own
    ''' variable.
    ''' </summary>
    Function CrearCarpeta(ByVal strDirPath As String, Optional ByRef strMensajeError As Object = Nothing) As Boolean
        Return _obj.CrearCarpeta(strDirPath, strMensajeError)
    End Function

    Function DirectorioPadre(ByVal strPath As String) As String
        Return _obj.DirectorioPadre(strPath)
    End Function

    Function DirectorioRaiz(ByVal strPath As String) As String
        Return _obj.DirectorioRaiz(strPath)
    End Function

    Function DirectorioWindows() As String
        Return _obj.DirectorioWindows()
    End Function
    Function DirectorioTemp() As String
        Return _obj.DirectorioTemp()
    End Function
    Function DirectorioSystem32() As String
        Return _obj.DirectorioSystem32()
    End Function
    Function SeleccionarCarpeta(ByVal strTituloDialogo As String, ByVal strDirInicial As String) As String
        Return _obj.SeleccionarCarpeta(strTituloDialogo, strDirInicial)
    End Function

    ''' <summary>
    ''' CType between enums converts by the underlying number. Each SpecialFolderEnum member must
    ''' therefore carry the same number as the Environment.SpecialFolder member it is meant to
    ''' select. For example, a value of 5 maps to whichever SpecialFolder member is numbered 5.
    ''' </summary>
    Function GetSpecialFolder(ByVal folderID As SpecialFolderEnum) As String
        Return _obj.GetSpecialFolder(CType(folderID, Environment.SpecialFolder))
    End Function
End Class

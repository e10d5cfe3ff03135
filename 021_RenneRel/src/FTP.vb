' Exposes FTP upload and download to COM by forwarding each call to a single ClsFtp created in the
' constructor.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo

<ComClass(FTP.ClassId, FTP.InterfaceId, FTP.EventsId)> _
Public Class FTP

#Region "GUID de COM"
    Public Const ClassId As String = "bed599f9-3432-4f0c-9b4f-7696969455de"
    Public Const InterfaceId As String = "0026530b-e27e-4bde-8619-650d9fb000f1"
    Public Const EventsId As String = "e5a5371b-706f-472b-9f14-a5d78d0584b7"
#End Region

    Private _obj As ClsFtp
    Public Sub New()
        _obj = New ClsFtp
    End Sub

    ''' <summary>
    ''' strMensajeError is ByRef, so a message set by the inner call comes back in the caller's
    ''' variable.
    ''' </summary>
    Function Upload2Ftp(ByVal strPath As String, ByVal strUrl As String, ByVal strUsuario As String, ByVal strPassword As String, ByRef strMensajeError As String) As Boolean
        Return _obj.Upload2Ftp(strPath, strUrl, strUsuario, strPassword, strMensajeError)
    End Function
    ''' <summary>
    ''' The argument order differs from Upload2Ftp. The URL comes before the local path, and the
    ''' ByRef error message precedes the credentials. The credentials are optional here, defaulting
    ''' to empty strings.
    ''' </summary>
    Function DownloadFromFtp(ByVal strUrl As String, ByVal strPath As String, ByRef strMensajeError As String, Optional ByVal strUsuario As String = "", Optional ByVal strPassword As String = "") As Boolean
        Return _obj.DownloadFromFtp(strUrl, strPath, strMensajeError, strUsuario, strPassword)
    End Function

End Class

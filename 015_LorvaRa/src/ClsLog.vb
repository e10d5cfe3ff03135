' Appends text lines to a log file, by default NIU.Log in the application folder, or any path
' given to the constructor or through Path2Log. The missing folder is created first, and if any
' step fails the line goes to the console instead.
Imports System.IO
<ComClass(ClsLog.ClassId, ClsLog.InterfaceId, ClsLog.EventsId)>
Public Class ClsLog


#Region "*** Propiedades y Eventos para COM. No tocar. **************************************"
    Public Const ClassId As String = "af45d77d-140a-4f05-8b18-1e813605d5d7"
    Public Const InterfaceId As String = "edd3f049-1f93-45c4-b118-5590875eaea1"
    Public Const EventsId As String = "44ef88a3-2f74-4024-8bf6-ee3733c65506"
#End Region

#Region "Propiedades"
    Private _Path2Log As String

#End Region

#Region "Constructor"
    Public Sub New()
        Me._Path2Log = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "NIU.Log")
    End Sub
    Public Sub New(ByVal strPath2Log As String)
        Me._Path2Log = strPath2Log
    End Sub
#End Region

#Region "Propiedades publicas"
    Property Path2Log As String
        Get
            Return _Path2Log
        End Get

        Set(value As String)
            _Path2Log = value
        End Set

    End Property

#End Region

#Region "Metodos"

    Sub Log(ByVal Cadena As String)
        Try
            ' The folder is everything before the last backslash, so "C:\logs\app.log" gives
            ' "C:\logs". A path with no backslash makes Substring throw, and the text then goes to
            ' the console.
            Dim Carpeta As String = _Path2Log.Substring(0, _Path2Log.LastIndexOf(CChar("\")))

            'Si no existe la carpeta de destino, se crea
            If Directory.Exists(Carpeta) = False Then
                Directory.CreateDirectory(Carpeta)
            End If
            Dim DestFileSW As New StreamWriter(_Path2Log, True)
            DestFileSW.WriteLine(Cadena)
            DestFileSW.Close()
        Catch ex As Exception
            ' Any exception, including the missing-backslash case, sends the text to the console
            ' followed by an extra blank line.
            Console.WriteLine(Cadena & vbCrLf)
        End Try
    End Sub

#End Region
End Class

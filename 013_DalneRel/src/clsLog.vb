' Appends lines of text to a log file, by default "NIU.Log" in the application folder. It creates
' the folder when needed and writes to the console instead when the file write fails.
Imports System.Windows.Forms
Imports System.Security
Imports Microsoft.Win32
Imports System.IO

<ComClass(ClsLog.ClassId, ClsLog.InterfaceId, ClsLog.EventsId)>
Public Class ClsLog

    Public Const ClassId As String = "E62692A9-625C-42E4-9170-6FC73A0255D1"
    Public Const InterfaceId As String = "55048020-2706-45C4-9507-D4697404AB34"
    Public Const EventsId As String = "4D7FCCC7-4BF7-45D5-9989-016B97682973"

    Private _Path2Log As String

    Public Sub New()
        _Path2Log = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "NIU.Log")
    End Sub


    Public Sub New(strPath2Log As String)
        _Path2Log = strPath2Log
    End Sub

    Public Property Path2Log() As String

        Get
            Return _Path2Log
        End Get
        Set(value As String)
            _Path2Log = value
        End Set

    End Property


    Public Sub Log(Cadena As String)

        Try
            ' The folder is everything before the last backslash. A path with no backslash makes
            ' Substring throw, and the Catch turns that into console output.
            Dim strFolder As String = _Path2Log.Substring(0, _Path2Log.LastIndexOf("\"c))
            If System.IO.Directory.Exists(strFolder) = False Then System.IO.Directory.CreateDirectory(strFolder)

            ' The True argument appends to an existing file and creates the file if it is missing.
            Dim sw As System.IO.StreamWriter = New StreamWriter(_Path2Log, True)
            sw.WriteLine(Cadena)
            sw.Close()
        Catch ex As Exception
            Console.WriteLine(Cadena + vbNewLine)
        End Try


    End Sub

End Class

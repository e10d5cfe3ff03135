Imports System.Net.Sockets

''' <summary>
''' An FTP server on 127.0.0.1 (Debian's python3-pyftpdlib) over a temporary folder, with a user
''' and password and write access, for the FTP jobs. Started once per test class.
''' </summary>
Public Class FtpServer
    Implements IDisposable

    Public Const Usuario As String = "notaria"
    Public Const Clave As String = "clave"
    Public ReadOnly Carpeta As String = TempFolder.Create()
    Public ReadOnly Puerto As Integer
    Private ReadOnly _proceso As Process

    ''' <summary>
    ''' pyftpdlib refuses SIZE in ASCII mode, and Mono's FtpWebRequest asks SIZE before it sends
    ''' TYPE I. Like IIS and vsftpd, the server here answers it (in binary mode) whatever the type.
    ''' </summary>
    Private Const SizeEnAscii As String = "from pyftpdlib.handlers import FTPHandler as H; " &
        "H.ftp_SIZE = lambda self, path, s=H.ftp_SIZE: (setattr(self, '_current_type', 'i'), s(self, path))[1]; " &
        "from pyftpdlib.__main__ import main; main()"

    Public Sub New()
        Dim l As New TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Puerto = DirectCast(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        _proceso = Process.Start(New ProcessStartInfo("/usr/bin/python3",
            $"-c ""{SizeEnAscii}"" -i 127.0.0.1 -p {Puerto} -w -d ""{Carpeta}"" -u {Usuario} -P {Clave}") With {.UseShellExecute = False, .RedirectStandardError = True})
        _proceso.BeginErrorReadLine()
        For i = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", Puerto)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New InvalidOperationException("The FTP server did not start")
    End Sub

    Public Function Url(nombre As String) As Uri
        Return New Uri($"ftp://127.0.0.1:{Puerto}/{nombre}")
    End Function

    ''' <summary>Ends the server and waits for it, and for the reader of its error output, to finish.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _proceso.HasExited Then _proceso.Kill()
        _proceso.WaitForExit()
        _proceso.Dispose()
    End Sub
End Class

''' <summary>A new empty folder under the temporary path.</summary>
Public Module TempFolder
    Public Function Create() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "suite-tests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function
End Module

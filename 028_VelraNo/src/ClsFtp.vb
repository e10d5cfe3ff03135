' Uploads and downloads single files over FTP with FtpWebRequest. Each transfer has a string
' overload that parses the URL into a Uri and forwards to the Uri overload, which does all the
' work inside one Try. Success means the final status is 226, closing data connection. On any
' exception the message goes into strMensajeError, the log gets both the message and the stack,
' and the result is False. Option Compare Text makes this file's string comparisons
' case-insensitive.
Option Compare Text
Imports System.Net
Imports System.Security.Permissions

Public Class ClsFtp

    ''' <summary>
    ''' 20000 ms, that is 20 seconds, applied to the download requests only; the upload code never
    ''' reads TimeOut.
    ''' </summary>
    Public Sub New()

        Me.TimeOut = 20000

    End Sub


    ''' <summary>
    ''' New Uri throws for an unparsable URL before the other overload's Try, so that case reaches
    ''' the caller as UriFormatException instead of False.
    ''' </summary>
    Public Overridable Function Upload2Ftp(ByVal strPath As String, ByVal strUrl As String, _
                                           ByVal strUsuario As String, ByVal strPassword As String, _
                                           ByRef strMensajeError As String) As Boolean

        Dim uri As New System.Uri(strUrl)
        Return Upload2Ftp(strPath, uri, strUsuario, strPassword, strMensajeError)

    End Function


    ''' <summary>
    ''' Sends the local file with STOR under the given credentials. strMensajeError receives the
    ''' server's status text on success as well, not only on errors.
    ''' </summary>
    Public Overridable Function Upload2Ftp(ByVal strPath As String, ByVal uri As System.Uri, _
                                           ByVal strUsuario As String, ByVal strPassword As String, _
                                           ByRef strMensajeError As String) As Boolean

        Try

            'ftp://127.0.0.1/directory/file

            Dim Response As FtpWebResponse
            Dim FtpRequest As FtpWebRequest

            FtpRequest = FtpWebRequest.Create(uri)

            FtpRequest.Method = "STOR"
            FtpRequest.Credentials = New NetworkCredential(strUsuario, strPassword)
            ' An empty WebProxy sends the request directly and skips any system proxy.
            FtpRequest.Proxy = New WebProxy
            FtpRequest.UsePassive = True
            FtpRequest.KeepAlive = True


            Dim FileStream As System.IO.FileStream
            Dim requestStream As System.IO.Stream
            ' OpenRead throws for a missing file before any network transfer starts; the outer
            ' Catch turns that into False.
            FileStream = System.IO.File.OpenRead(strPath)
            Try

                FtpRequest.ContentLength = FileStream.Length

                requestStream = FtpRequest.GetRequestStream

                ' VB array bounds are inclusive, so this buffer holds 1025 bytes. Each Read
                ' returns up to that many bytes and returns 0 at end of file, which ends the loop.
                Dim byteBuffer(1024) As Byte
                Dim bytesSent As Integer = FileStream.Read(byteBuffer, 0, byteBuffer.Length)

                While bytesSent <> 0
                    requestStream.Write(byteBuffer, 0, bytesSent)
                    bytesSent = FileStream.Read(byteBuffer, 0, byteBuffer.Length)
                End While

            Finally
                FileStream.Close()
            End Try
            requestStream.Close()

            Response = FtpRequest.GetResponse()
            Try

                strMensajeError = Response.StatusDescription

                ' 226 means the server finished the transfer and closed the data connection.
                Return (Response.StatusCode = FtpStatusCode.ClosingData)
            Finally
                Response.Close()
            End Try

        Catch ex As Exception

            strMensajeError = ex.Message

            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)

            Return False

        End Try

    End Function

    Public Overridable Function DownloadFromFtp(ByVal strUrl As String, ByVal strPath As String, _
                                                ByRef strMensajeError As String, _
                                                Optional ByVal strUsuario As String = "", _
                                                Optional ByVal strPassword As String = "") As Boolean

        Dim uri As New System.Uri(strUrl)

        Return DownloadFromFtp(uri, strPath, strMensajeError, strUsuario, strPassword)

    End Function

    Private m_TimeOut As Integer

    Public Overridable Property TimeOut() As Integer
        Get
            TimeOut = m_TimeOut
        End Get
        Set(ByVal Value As Integer)
            m_TimeOut = Value
        End Set
    End Property


    ''' <summary>
    ''' Runs two requests. SIZE goes first and its response is closed unread, so a missing or
    ''' refused remote file throws before the local file is created or overwritten. RETR then
    ''' streams the file into strPath.
    ''' </summary>
    Public Overridable Function DownloadFromFtp(ByVal uri As System.Uri, ByVal strPath As String, _
                                                ByRef strMensajeError As String, _
                                                Optional ByVal strUsuario As String = "", _
                                                Optional ByVal strPassword As String = "") As Boolean

        Try

            'ftp://127.0.0.1/directory/file

            Dim Response As FtpWebResponse
            Dim FtpRequest As FtpWebRequest

            FtpRequest = FtpWebRequest.Create(uri)

            FtpRequest.Method = "SIZE"

            'User y password por defecto
            If strUsuario <> "" And strPassword <> "" Then

                ' Credentials are set only when both user and password are non-empty; otherwise
                ' FtpWebRequest's default anonymous login is used.
                FtpRequest.Credentials = New NetworkCredential(strUsuario, strPassword)

            End If



            FtpRequest.Proxy = New WebProxy
            FtpRequest.UsePassive = True
            FtpRequest.KeepAlive = True
            FtpRequest.Timeout = TimeOut

            Response = FtpRequest.GetResponse
            Response.Close()

            FtpRequest = FtpWebRequest.Create(uri)
            FtpRequest.Method = "RETR"

            'User y password por defecto
            If strUsuario <> "" And strPassword <> "" Then

                FtpRequest.Credentials = New NetworkCredential(strUsuario, strPassword)

            End If

            FtpRequest.Proxy = New WebProxy
            FtpRequest.UsePassive = True
            ' KeepAlive False closes the control connection once this request completes.
            FtpRequest.KeepAlive = False
            FtpRequest.Timeout = TimeOut

            Response = FtpRequest.GetResponse


            Dim FileStream As System.IO.FileStream
            Dim responseStream As System.IO.Stream

            responseStream = Response.GetResponseStream()

            ' File.Create overwrites any existing file at strPath, so a stream that fails partway
            ' leaves a partial file there.
            FileStream = System.IO.File.Create(strPath)
            Try

                Dim byteBuffer(1024) As Byte
                Dim bytesDown As Integer = responseStream.Read(byteBuffer, 0, byteBuffer.Length)

                While bytesDown <> 0
                    FileStream.Write(byteBuffer, 0, bytesDown)
                    bytesDown = responseStream.Read(byteBuffer, 0, byteBuffer.Length)
                End While

            Finally
                FileStream.Close()

                responseStream.Close()
            End Try

            ' The status is read only after the data stream is drained, once the server has sent
            ' its final reply.
            strMensajeError = Response.StatusDescription

            Return (Response.StatusCode = FtpStatusCode.ClosingData)

        Catch ex As Exception

            strMensajeError = ex.Message

            SimpleLog.Log(ex.Message)
            SimpleLog.Log(ex.ToString)

            Return False

        End Try

    End Function

End Class

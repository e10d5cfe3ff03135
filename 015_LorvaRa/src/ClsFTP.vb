' Transfers one file between local disk and an FTP server using FtpWebRequest, with one method for
' each direction. Each method builds a passive-mode request with an empty proxy and copies bytes
' through a 1025-element buffer until Read returns zero. It then reads the server's final reply.
' Neither method throws: each returns True only when the final status is ClosingData, and passes
' back the server's status text or the exception message through the ByRef strMensajeError.
Option Compare Text
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.IO
<ComClass(ClsFtp.ClassId, ClsFtp.InterfaceId, ClsFtp.EventsId)> _
 Public Class ClsFtp

#Region "COM GUIDs"
    ''' <summary>
    ''' The ComClass attribute registers the class for COM under these three identifiers; COM
    ''' clients bind to them, so they must stay unchanged and distinct from other classes.
    ''' </summary>
    Public Const ClassId As String = "00f8b819-b7c2-443a-a788-045799dcfe8e"
    Public Const InterfaceId As String = "137f9ea2-eef3-4583-9f03-97a665fe5715"
    Public Const EventsId As String = "3cd389d9-72c2-4ca2-a657-311f1189a1be"
#End Region

    Overridable Function Upload2Ftp(ByVal strPath As String, ByVal strUrl As System.Uri, ByVal strUsuario As String, ByVal strPassword As String, ByRef strMensajeError As String) As Boolean
        Try
            Dim ftpReqst As FtpWebRequest = CType(WebRequest.Create(strUrl), FtpWebRequest)
            ftpReqst.Method = WebRequestMethods.Ftp.UploadFile
            ftpReqst.Credentials = New System.Net.NetworkCredential(strUsuario, strPassword)
            ' An empty WebProxy with no address replaces the default proxy, so the connection to
            ' the FTP server is made directly.
            ftpReqst.Proxy = New WebProxy
            ftpReqst.UsePassive = True
            ftpReqst.KeepAlive = True
            Using fileStrm As FileStream = File.OpenRead(strPath)
                ftpReqst.ContentLength = fileStrm.Length
                Using reqStrm As Stream = ftpReqst.GetRequestStream
                    ' Dim buffer(1024) sets the upper bound, so the buffer holds 1025 bytes; only
                    ' bytesRead bytes of each chunk are written, so a 3000-byte file goes out as
                    ' 1025, 1025 and 950.
                    Dim buffer(1024) As Byte
                    Dim bytesRead As Int32

                    While True
                        bytesRead = fileStrm.Read(buffer, 0, buffer.Length)
                        If 0 >= bytesRead Then Exit While
                        reqStrm.Write(buffer, 0, bytesRead)
                    End While

                    fileStrm.Close()
                    reqStrm.Close()
                End Using
            End Using

            ' GetResponse comes after the Using block has closed the request stream, which
            ' completes the upload; only then does the server send its final transfer reply.
            Using respFtp As Net.FtpWebResponse = CType(ftpReqst.GetResponse, FtpWebResponse)
                ' The status text goes back through strMensajeError on success as well, so the
                ' caller always gets either the server's reply or an error message.
                strMensajeError = respFtp.StatusDescription

                ' Success means status ClosingData (226), the transfer completed; any exception
                ' returns False with the exception message.
                Return (respFtp.StatusCode = Net.FtpStatusCode.ClosingData)
            End Using
        Catch ex As Exception
            ' Any failure ends here, from a missing local file to a refused login; the exception
            ' message replaces strMensajeError and False is returned instead of an exception.
            strMensajeError = ex.Message
            Return False
        End Try
    End Function

    Overridable Function DownloadFromFtp(ByVal strUrl As System.Uri, ByVal strPath As String, ByRef strMensajeError As String, Optional ByVal strUsuario As String = "", Optional ByVal strPassword As String = "") As Boolean
        Try
            Dim ftpReqst As FtpWebRequest = CType(WebRequest.Create(strUrl), FtpWebRequest)
            ftpReqst.Method = WebRequestMethods.Ftp.GetFileSize
            ' Credentials are set only when both strUsuario and strPassword are non-empty; if
            ' either is blank, the request keeps FtpWebRequest's default anonymous login.
            If strUsuario <> "" And strPassword <> "" Then ftpReqst.Credentials = New System.Net.NetworkCredential(strUsuario, strPassword)
            ftpReqst.Proxy = New WebProxy
            ftpReqst.UsePassive = True
            ftpReqst.KeepAlive = True

            ftpReqst = CType(WebRequest.Create(strUrl), FtpWebRequest)
            ftpReqst.Method = WebRequestMethods.Ftp.DownloadFile
            If strUsuario <> "" And strPassword <> "" Then ftpReqst.Credentials = New System.Net.NetworkCredential(strUsuario, strPassword)
            ftpReqst.Proxy = New WebProxy
            ftpReqst.UsePassive = True
            ' With KeepAlive False, the control connection closes when the download response is
            ' closed.
            ftpReqst.KeepAlive = False

            Using ftpResp As FtpWebResponse = CType(ftpReqst.GetResponse, FtpWebResponse)
                Using respStrm As Stream = ftpResp.GetResponseStream

                    ' File.Create overwrites any existing file at strPath, so the download always
                    ' starts from an empty file.
                    Using fileStrm As FileStream = File.Create(strPath)
                        Dim buffer(1024) As Byte
                        Dim bytesRead As Int32
                        While True
                            bytesRead = respStrm.Read(buffer, 0, buffer.Length)
                            If 0 >= bytesRead Then Exit While
                            fileStrm.Write(buffer, 0, bytesRead)
                        End While

                        fileStrm.Close()
                        respStrm.Close()
                    End Using
                End Using

                ' StatusDescription is read after the data stream has been drained and closed,
                ' when the server's final transfer reply is available.
                strMensajeError = ftpResp.StatusDescription

                Return (ftpResp.StatusCode = Net.FtpStatusCode.ClosingData)
            End Using

        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try
    End Function

End Class

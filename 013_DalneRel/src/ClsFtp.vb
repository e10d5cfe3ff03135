Option Compare Text

Imports System.Net
Imports System.IO

''' <summary>
''' COM-visible FTP helper. Both methods report failure by returning False instead of throwing.
''' </summary>
<ComClass(ClsFtp.ClassId, ClsFtp.InterfaceId, ClsFtp.EventsId)>
Public Class ClsFtp

#Region "COM GUIDs"
    Public Const ClassId As String = "6058180c-d043-49fb-a02d-cfc59cc304af"
    Public Const InterfaceId As String = "f067955d-038e-43b0-b743-a9f7a85f29ac"
    Public Const EventsId As String = "89f4bbd4-30a0-44b4-96aa-e7a8970d091a"
#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Uploads the local file at strPath to strUrl. It returns True only when the server's final
    ''' status is ClosingData (226), and strMensajeError receives the server's status text.
    ''' </summary>
    Public Overridable Function Upload2Ftp(ByVal strPath As String, ByVal strUrl As Uri, ByVal strUsuario As String, ByVal strPassword As String, ByRef strMensajeError As String) As Boolean
        Try

            'Declare a new request
            Dim request As FtpWebRequest = CType(FtpWebRequest.Create(strUrl), FtpWebRequest)

            request.Method = WebRequestMethods.Ftp.UploadFile


            request.Credentials = New NetworkCredential(strUsuario, strPassword)
            ' An empty WebProxy has no address, so the request connects directly instead of going
            ' through a system proxy.
            request.Proxy = New WebProxy()
            request.UsePassive = True
            request.KeepAlive = True

            'Turns to a Filestream for best perfomance
            Using stream As FileStream = File.OpenRead(strPath)

                'Set the contentlength to the length of the file stream
                request.ContentLength = stream.Length

                'Create a reference to the stream of the ftp proccess
                Using requestStream As Stream = request.GetRequestStream

                    'Create a 1kb buffer
                    Dim buffer(1024) As Byte

                    ''send the file to the stream 1kb at the time
                    While True
                        Dim readcount As Integer

                        ' buffer(1024) declares an upper bound, so Length is 1025 bytes. Read returns 0 at
                        ' end of file, which ends the loop.
                        readcount = stream.Read(buffer, 0, buffer.Length)
                        If readcount <= 0 Then
                            Exit While
                        End If
                        requestStream.Write(buffer, 0, readcount)
                    End While

                    ''Close the stream
                    stream.Close()
                    ' Closing the request stream completes the upload. GetResponse must come after it to
                    ' obtain the final status.
                    requestStream.Close()
                End Using
            End Using


            'Get the response of the server.
            'If the response code was "ClosingData" the file was successfully uploaded
            Using fresponse As Net.FtpWebResponse = CType(request.GetResponse(), Net.FtpWebResponse)

                strMensajeError = fresponse.StatusDescription

                Return (fresponse.StatusCode = FtpStatusCode.ClosingData)
            End Using
        Catch ex As Exception
            ' Any exception, including a missing local file or a refused login, leaves the message
            ' empty and returns False.
            strMensajeError = ""
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Downloads strUrl into strPath. Credentials are set only when both user name and password are
    ''' non-empty, otherwise FtpWebRequest's defaults apply.
    ''' </summary>
    Public Overridable Function DownloadFromFtp(ByVal strUrl As Uri, ByVal strPath As String, ByRef strMensajeError As String, Optional ByVal strUsuario As String = "", Optional ByVal strPassword As String = "") As Boolean
        Try

            'Get the objects used to communicate with the server.
            Dim request As FtpWebRequest = CType(FtpWebRequest.Create(strUrl), FtpWebRequest)

            'To get the file size, the method must be SIZE
            request.Method = "SIZE"

            'If the FTP-server dosen't allow anonymous, you have to specify Username and Password
            If strUsuario <> "" And strPassword <> "" Then
                request.Credentials = New NetworkCredential(strUsuario, strPassword)

            End If
            request.Proxy = New WebProxy()

            request.UsePassive = True
            request.KeepAlive = True

            'Create a new request
            request = CType(FtpWebRequest.Create(strUrl), Net.FtpWebRequest)
            'Use RETR to download the file
            request.Method = "RETR"
            'Same here, if anonymous is allowed there is no need of a Username and a Password but if not,
            'you have to specify it here too.
            If strUsuario <> "" And strPassword <> "" Then
                request.Credentials = New NetworkCredential(strUsuario, strPassword)
            End If

            request.Proxy = New WebProxy()

            request.UsePassive = True
            ' KeepAlive False closes the control connection once the download finishes.
            request.KeepAlive = False
            'Create a reference to the ftp response and stream. The ftp response streams the ftp filestream
            Using response As FtpWebResponse = CType(request.GetResponse(), Net.FtpWebResponse)
                Using responseStream As Stream = response.GetResponseStream()

                    'Create a proper filestream
                    Using stream As FileStream = File.Create(strPath)

                        'Create a 1kb buffer
                        Dim buffer(1024) As Byte

                        'Loop the ftpstream to the filestream
                        While True
                            'Read the stream and write it until it´s empty 

                            Dim readcount As Integer
                            ' The data connection is read until the server closes it, which Read reports by
                            ' returning 0.
                            readcount = responseStream.Read(buffer, 0, buffer.Length)
                            If readcount <= 0 Then
                                Exit While
                            End If
                            stream.Write(buffer, 0, readcount)
                        End While

                        'Close the filestream
                        stream.Close()
                    End Using

                    'Close the ftpstream
                    responseStream.Close()
                End Using
                strMensajeError = response.StatusDescription
                'if the statuscode was "ClosingData" the file was successfully downloaded

                Return (response.StatusCode = FtpStatusCode.ClosingData)
            End Using
        Catch ex As Exception
            ' Unlike Upload2Ftp, the exception text is returned to the caller here.
            strMensajeError = ex.Message
            Return False
        End Try
    End Function
End Class

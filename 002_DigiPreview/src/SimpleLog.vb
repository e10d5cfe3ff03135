' Writes diagnostic lines to one log file per process, under the roaming application data folder
' and named after the process. The shared constructor sets the path once and removes an oversized
' old file before any logging. Log stamps each message with the time and the calling type and
' method, creates missing folders, and appends. Failures in both places are silently ignored.
Imports System.IO

Friend Class SimpleLog
    Public Shared Property LogPath As String = String.Empty

    Shared Sub New()
        Dim currentProcess As Process = Process.GetCurrentProcess()
        LogPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), String.Format("Lorvivex\SegundasCopias\Log\{0}.log", currentProcess.ProcessName))
        If IO.File.Exists(LogPath) Then
            Try
                Dim fileinfo As New IO.FileInfo(LogPath)
                Dim size As Long = fileinfo.Length
                ' CLng rounds the size in megabytes, so 3,000,000 bytes is about 2.86, which
                ' rounds to 3 and deletes the file, while exactly 2.5 rounds to 2 and keeps it.
                Dim MB As Long = CLng(fileinfo.Length / (1024 * 1024))
                If MB > 2 Then
                    IO.File.Delete(LogPath)
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub


    ''' <summary>
    ''' Walks upward, stacking each path whose parent is missing, then creates folders from the
    ''' topmost missing one back down to the requested path.
    ''' </summary>
    Private Shared Sub CreateDirectoryBubble(ByVal strDirPath As String)
        If Directory.Exists(strDirPath) Then Return
        Dim st As New Stack(Of String)
        While True
            Dim s = Path.GetDirectoryName(strDirPath)
            If s IsNot Nothing AndAlso Not Directory.Exists(s) Then
                st.Push(strDirPath)
                strDirPath = s
            Else
                Directory.CreateDirectory(strDirPath)
                If st.Count = 0 Then Return
                strDirPath = st.Pop
            End If
        End While
    End Sub

    Public Shared Sub Log(ByVal strMensaje As String)
        ' Any failure is swallowed, so logging never throws into the caller.
        Try
            Dim objCurrentStackTrace As StackTrace = New StackTrace
            Dim arrStackFrames As StackFrame() = objCurrentStackTrace.GetFrames()
            ' Frame 0 is Log itself, so frame 1 is the method that called it.
            Dim objStackFrame As StackFrame = arrStackFrames(1)
            Dim objMethodBase As System.Reflection.MethodBase = objStackFrame.GetMethod
            Dim strCabecera As String = String.Format("[{0}]", DateTime.Now)
            strCabecera = String.Concat(strCabecera, "[" & objMethodBase.DeclaringType.Name & "." & objMethodBase.Name & "]")
            Dim strDir As String = Path.GetDirectoryName(LogPath)
            If Not Directory.Exists(strDir) Then
                CreateDirectoryBubble(strDir)
            End If

            Dim sw As StreamWriter = Nothing
            If Not File.Exists(LogPath) Then
                sw = New StreamWriter(LogPath)
            Else
                sw = File.AppendText(LogPath)
            End If
            Dim strCadena As String = String.Format("{0} {1}", strCabecera, strMensaje)
            Try
                sw.WriteLine(strCadena)
            Finally
                ' Closing in Finally releases the file handle even when the write fails.
                sw.Close()
            End Try
        Catch ex As Exception
        End Try
    End Sub

End Class

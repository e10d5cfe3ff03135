''' <summary>
''' Lists, starts, waits for and ends processes. The plain lists hold the processes of this
''' session; the All lists those of every session.
''' </summary>
Public Class ClsProcesos

    Public Function GetCurrentProcess() As Process
        Return Process.GetCurrentProcess()
    End Function

    Private Function DeEstaSesion(ByVal procesos As Process()) As List(Of Process)
        Dim sesion As Integer = Process.GetCurrentProcess().SessionId
        Return procesos.Where(Function(p) EnSesion(p, sesion)).ToList
    End Function

    ''' <summary>
    ''' A process that ends while the list is read belongs to no session.
    ''' </summary>
    Private Function EnSesion(ByVal p As Process, ByVal sesion As Integer) As Boolean
        Try
            Return p.SessionId = sesion
        Catch ex As InvalidOperationException
            Return False
        End Try
    End Function

    Public Function GetProcesses() As List(Of Process)
        Return DeEstaSesion(Process.GetProcesses())
    End Function

    ''' <summary>
    ''' The name is the process name without ".exe".
    ''' </summary>
    Public Function GetProcessesByName(ByVal processName As String) As List(Of Process)
        Return DeEstaSesion(GetAllProcessesByName(processName).ToArray)
    End Function

    Public Function GetAllProcesses() As List(Of Process)
        Return Process.GetProcesses().ToList
    End Function

    Public Function GetAllProcessesByName(ByVal processName As String) As List(Of Process)
        Return Process.GetProcessesByName(processName).ToList
    End Function

    ''' <summary>
    ''' Nothing when no process has that id.
    ''' </summary>
    Public Function GetProcessByID(ByVal processID As Integer) As Process
        Try
            Return Process.GetProcessById(processID)
        Catch ex As ArgumentException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Ends every process of this session with that name.
    ''' </summary>
    Public Sub KillProcessesByName(ByVal processName As String)
        For Each p As Process In GetProcessesByName(processName)
            p.Kill()
        Next
    End Sub

    Public Sub KillProcessByID(ByVal processID As Integer)
        Dim p As Process = GetProcessByID(processID)
        If p IsNot Nothing Then p.Kill()
    End Sub

    Public Function IsProcessRunning(ByVal processName As String) As Boolean
        Return GetProcessesByName(processName).Count > 0
    End Function

    ''' <summary>
    ''' Returns once the process has used no processor time in idleTimesToExit checks in a row,
    ''' millisecondsBetweenChecks apart, or when it has ended.
    ''' </summary>
    Public Sub WaitProcessIdle(ByVal processId As Integer, Optional ByVal millisecondsBetweenChecks As Integer = 100, Optional ByVal idleTimesToExit As Integer = 5)

        Dim p As Process = GetProcessByID(processId)
        If p Is Nothing Then Return
        Dim veces As Integer = 0
        Dim anterior As TimeSpan = p.TotalProcessorTime
        While veces < idleTimesToExit AndAlso Not p.HasExited
            Threading.Thread.Sleep(millisecondsBetweenChecks)
            p.Refresh()
            If p.HasExited Then Return
            Dim actual As TimeSpan = p.TotalProcessorTime
            veces = If(actual = anterior, veces + 1, 0)
            anterior = actual
        End While

    End Sub

    ''' <summary>
    ''' Starts exePath with its arguments in the given window style, as Shell does: without wait
    ''' it returns the new process's id; with wait it returns 0 once the process has ended, or its
    ''' id if timeOutMilliseconds (-1: none) passes first.
    ''' </summary>
    Public Function ShellAndWait(ByVal exePath As String, ByVal arguments As String, ByVal style As AppWinStyle, Optional ByVal wait As Boolean = False, Optional ByVal timeOutMilliseconds As Integer = -1) As Integer

        Dim info As New ProcessStartInfo(exePath, arguments) With {.UseShellExecute = False}
        Select Case style
            Case AppWinStyle.Hide
                info.WindowStyle = ProcessWindowStyle.Hidden
                info.CreateNoWindow = True
            Case AppWinStyle.MinimizedFocus, AppWinStyle.MinimizedNoFocus
                info.WindowStyle = ProcessWindowStyle.Minimized
            Case AppWinStyle.MaximizedFocus
                info.WindowStyle = ProcessWindowStyle.Maximized
        End Select

        Using p As Process = Process.Start(info)
            If Not wait Then Return p.Id
            If p.WaitForExit(timeOutMilliseconds) Then Return 0
            Return p.Id
        End Using

    End Function

    ''' <summary>
    ''' True when the process has ended (or never was) within timeOutSeconds.
    ''' </summary>
    Public Function WaitProcessEnd(ByVal processId As Integer, ByVal timeOutSeconds As Integer) As Boolean

        Dim p As Process = GetProcessByID(processId)
        If p Is Nothing Then Return True
        Return p.WaitForExit(timeOutSeconds * 1000)

    End Function

End Class

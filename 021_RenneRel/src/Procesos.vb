''' <summary>
''' Offers process lookup, killing, waiting and launching to COM callers by forwarding each call to
''' one VelraNo.ClsProcesos created in the constructor. Results that come back as Process objects
''' are turned into InfoProceso through TypeConversionExtensions.Convert. Lists are copied element
''' by element into a ListaProcesos. Calls that take or return plain values pass them through
''' unchanged.
''' </summary>
<ComClass(Procesos.ClassId, Procesos.InterfaceId, Procesos.EventsId)>
Public Class Procesos

    Public Const ClassId As String = "9619f662-4798-4a3c-ba2c-77c68cebc1d7"
    Public Const InterfaceId As String = "35519711-8e47-4003-a3c3-ed387b6498aa"
    Public Const EventsId As String = "07c24eb1-ccff-4d60-895c-43a47ccc68f8"

    Private _obj As VelraNo.ClsProcesos

    Public Sub New()
        _obj = New VelraNo.ClsProcesos
    End Sub

    Public Function GetCurrentProcess() As InfoProceso
        ' Converts the single Process the inner object returns; unlike GetProcesses, nothing is
        ' caught here, so an exception from Convert reaches the caller.
        Return TypeConversionExtensions.Convert(_obj.GetCurrentProcess())
    End Function

    Public Function GetProcesses() As ListaProcesos
        Dim r As New ListaProcesos
        Dim lista As List(Of Process) = _obj.GetProcesses()
        ' Keeps the inner list's order, one InfoProceso per Process; one that ends while it is
        ' read is left out.
        For Each pr As Process In lista
            AgregarSiSigue(r, pr)
        Next
        Return r
    End Function

    ''' <summary>
    ''' Converts one Process and appends it. An InvalidOperationException from the conversion or the
    ''' Add is swallowed, so the calling loop goes on with the next process. Any other exception
    ''' still propagates.
    ''' </summary>
    Private Sub AgregarSiSigue(ByVal r As ListaProcesos, ByVal pr As Process)
        Try
            r.Add(TypeConversionExtensions.Convert(pr))
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same per-process skipping as GetProcesses, so the result can hold fewer entries
    ''' than the inner list.
    ''' </summary>
    Public Function GetProcessesByName(processName As String) As ListaProcesos
        Dim r As New ListaProcesos
        Dim lista As List(Of Process) = _obj.GetProcessesByName(processName)
        For Each pr As Process In lista
            AgregarSiSigue(r, pr)
        Next
        Return r
    End Function

    Public Function GetProcessByID(processID As Integer) As InfoProceso
        Return TypeConversionExtensions.Convert(_obj.GetProcessByID(processID))
    End Function

    Public Sub KillProcessesByName(processName As String)
        _obj.KillProcessesByName(processName)
    End Sub

    Public Sub KillProcessByID(processID As Integer)
        _obj.KillProcessByID(processID)
    End Sub

    Public Function IsProcessRunning(processName As String) As Boolean
        Return _obj.IsProcessRunning(processName)
    End Function

    Public Sub WaitProcessIdle(processId As Integer, Optional millisecondsBetweenChecks As Integer = 100, Optional idleTimesToExit As Integer = 5)
        _obj.WaitProcessIdle(processId, millisecondsBetweenChecks, idleTimesToExit)
    End Sub

    Public Function ShellAndWait(exePath As String, arguments As String, style As WinStyle, Optional wait As Boolean = False, Optional timeOutMilliseconds As Integer = -1) As Integer
        ' CType between two enums keeps the underlying number, so each WinStyle value selects the
        ' AppWinStyle member with the same numeric value. The optional wait and timeout values are
        ' passed on unchanged.
        Return _obj.ShellAndWait(exePath, arguments, CType(style, AppWinStyle), wait, timeOutMilliseconds)
    End Function

    Public Function WaitProcessEnd(processId As Integer, timeOutSeconds As Integer) As Boolean
        Return _obj.WaitProcessEnd(processId, timeOutSeconds)
    End Function

    ''' <summary>
    ''' Converts without AgregarSiSigue, so an InvalidOperationException on any single Process
    ''' aborts the whole call instead of skipping that process.
    ''' </summary>
    Public Function GetAllProcesses() As ListaProcesos
        Dim r As New ListaProcesos
        Dim lista As List(Of Process) = _obj.GetAllProcesses()
        For Each pr As Process In lista
            r.Add(TypeConversionExtensions.Convert(pr))
        Next
        Return r
    End Function

    ''' <summary>
    ''' Like GetAllProcesses, a failure converting one process ends the call rather than dropping
    ''' that entry.
    ''' </summary>
    Public Function GetAllProcessesByName(processName As String) As ListaProcesos
        Dim r As New ListaProcesos
        Dim lista As List(Of Process) = _obj.GetAllProcessesByName(processName)
        For Each pr As Process In lista
            r.Add(TypeConversionExtensions.Convert(pr))
        Next
        Return r
    End Function
End Class

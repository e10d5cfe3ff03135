''' <summary>
''' Holds the spies that BootStrap found and hands out the first one that may read a process.
''' </summary>
Public Class SpyFactory

    Private _spies As List(Of IBoxSpy)

    Public Sub New(spies As IEnumerable(Of IBoxSpy))
        _spies = spies.ToList()
    End Sub

    ''' <summary>
    ''' Nothing when no spy may read the process.
    ''' </summary>
    Public Function GetSpy(process As Process) As IBoxSpy
        Return _spies.FirstOrDefault(Function(s) s.CanISpyThisProcess(process))
    End Function

End Class

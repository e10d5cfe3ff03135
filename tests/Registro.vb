''' <summary>
''' Mono keeps the registry in files and writes a changed key 3 s after the change, from a
''' System.Threading.Timer of the domain that changed it; nothing ends that timer sooner, and one still
''' due when the runner unloads the tests' domain can hang the runner. The "AppData" collection, and a
''' test class outside it that changes the registry (itself or through the code it tries), take this
''' fixture: once the collection or class is done, it waits until those writes have run.
''' </summary>
Public Class RegistroGuardado
    Implements IAsyncLifetime

    Public Function InitializeAsync() As Task Implements IAsyncLifetime.InitializeAsync
        Return Task.CompletedTask
    End Function

    Public Function DisposeAsync() As Task Implements IAsyncLifetime.DisposeAsync
        Return Task.Delay(3500)
    End Function
End Class

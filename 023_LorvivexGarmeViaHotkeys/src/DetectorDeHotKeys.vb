''' <summary>
''' Reports True only when more than one running process name starts with that prefix, ignoring
''' case.
''' </summary>
Public Class DetectorDeHotKeys

    Function DigiHotkeysEstaAbierto() As Boolean

        Dim procesos = Process.GetProcesses
        Dim IsDigiHotkeysOpen = procesos.Where(Function(p) p.ProcessName.StartsWith("Lorvivex.GarmeVia.HotKeys", StringComparison.OrdinalIgnoreCase)).Count > 1

        Return IsDigiHotkeysOpen
    End Function
End Class

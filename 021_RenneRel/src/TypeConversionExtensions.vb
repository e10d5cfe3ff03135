' Extension methods, all named Convert, copy values from library objects into this assembly's
' COM-exposed types. The overload is chosen by the static type of the source, so Ventanas can call
' w.Convert() on each window. Every call builds a new destination object and fills it field by
' field. The AgenteResponse conversion reuses the single-pair overload for its items. The window
' conversion also looks up the owning process, so its result depends on whether that process is
' still running.
Imports System.Runtime.CompilerServices
Module TypeConversionExtensions
    <Extension()>
    Public Function Convert(source As VelraNo.ClsInfoSO) As InfoSO
        Dim destination As New InfoSO()
        destination.Id = source.Id
        destination.Descripcion = source.Descripcion
        ' Inside this namespace Version resolves to RenneRel.Version, so this builds the COM
        ' wrapper, with a new ClsVersion, not a System.Version.
        destination.Version = New Version(source.Version)
        Return destination
    End Function
    <Extension()>
    Public Function Convert(source As System.Diagnostics.Process) As InfoProceso
        Dim destination As New InfoProceso()
        ' The process values are read once here, so the InfoProceso is a snapshot taken at
        ' conversion time.
        destination.ProcessID = source.Id
        destination.ProcessName = source.ProcessName
        destination.MainWindowHandle = source.MainWindowHandle
        destination.MainWindowTitle = source.MainWindowTitle
        destination.SessionId = source.SessionId
        destination.Responding = source.Responding
        Return destination
    End Function

    <Extension()>
    Public Function Convert(ByVal source As VelraNo.WindowInfoType) As InfoVentana
        Dim destination As New InfoVentana()
        destination.Handle = source.Handle
        destination.Visible = source.Visible
        destination.Titulo = source.Titulo
        destination.Clase = source.Clase
        destination.ThreadId = source.ThreadId
        destination.Enabled = source.Enabled
        destination.ProcessId = source.ProcessId
        ' GetProcessById throws ArgumentException if the process has exited since the window was
        ' listed; ProcessName is then left unset.
        Try
            Dim p As Process = Process.GetProcessById(destination.ProcessId)
            destination.ProcessName = p.ProcessName
        Catch ex As ArgumentException
        Catch ex As InvalidOperationException
        End Try
        Return destination
    End Function

    <Extension()> _
    Public Function Convert(ByVal lista As System.Collections.Generic.List(Of InfoVentana)) As ListaInfoVentana
        Dim retn As New ListaInfoVentana()
        ' Keeps the source order; an empty list gives an empty ListaInfoVentana.
        For Each v As InfoVentana In lista
            retn.Add(v)
        Next
        Return retn
    End Function

    <Extension()> _
    Public Function Convert(ByVal lista As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String))) As ListaParClaveValor
        Dim retn As New ListaParClaveValor()
        For Each v As KeyValuePair(Of String, String) In lista
            ' Each pair becomes a new ParClaveValor in the same order, and duplicate keys are all
            ' kept.
            retn.Add(New ParClaveValor() With {.Key = v.Key, .Value = v.Value})
        Next v
        Return retn
    End Function

    <Extension()> _
    Public Function Convert(ByVal innerPar As KeyValuePair(Of String, String)) As ParClaveValor
        Return New ParClaveValor() With {.Key = innerPar.Key, .Value = innerPar.Value}
    End Function


    <Extension()> _
    Public Function Convert(innerObject As VelraNo.Agente.Response) As AgenteResponse
        Dim response As New AgenteResponse()
        ' Properties are copied by matching name and type first, then the loop appends each
        ' key/value item to response.DataValueItems through the single-pair Convert.
        ReflectionUtility.CopyIntegralPropertiesWithExactNameAndTypeName(innerObject, response)
        For Each v As System.Collections.Generic.KeyValuePair(Of String, String) In innerObject.DataValueItems
            response.DataValueItems.Add(Convert(v))
        Next
        Return response
    End Function
End Module

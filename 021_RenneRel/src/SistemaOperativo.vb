' COM-visible facade over one VelraNo.ClsSistemaOperativo instance that answers queries about the
' machine, operating system, process and user. Most methods forward their result unchanged. Where
' the wrapped object returns its own types, the result is rebuilt into this library's COM types:
' InfoSO through Convert, a new ListaInfoSO, or a new ListaParClaveValor of ParClaveValor pairs.
' The Imports brings the wrapped class's nested members into scope.
Imports VelraNo.ClsSistemaOperativo

<ComClass(SistemaOperativo.ClassId, SistemaOperativo.InterfaceId, SistemaOperativo.EventsId)>
Public Class SistemaOperativo

    Public Const ClassId As String = "e4e0ccf3-1ecf-4e1c-99ac-8f0fca4738d6"
    Public Const InterfaceId As String = "4bc9e896-470f-4125-9b06-cfc360e877c7"
    Public Const EventsId As String = "f51bfdeb-90c2-46fb-8875-038956ab7305"

    Private _obj As New VelraNo.ClsSistemaOperativo()

    ''' <summary>
    ''' The separator defaults to ";" and is passed through unchanged to join the addresses in the
    ''' returned string.
    ''' </summary>
    Public Function ObtenerDireccionesIP(Optional ByVal strSeparador As String = ";") As String
        Return Me._obj.ObtenerDireccionesIP(strSeparador)
    End Function

    Public Function ObtenerUltimoOctetoDireccionesIP(Optional ByVal strSeparador As String = ";") As String
        Return Me._obj.ObtenerUltimoOctetoDireccionesIP(strSeparador)
    End Function

    Public Function GetOperatingSystemType() As InfoSO
        ' The wrapped result is converted into the COM-visible InfoSO before it is returned.
        Return Me._obj.GetOperatingSystemType().Convert()
    End Function

    ''' <summary>
    ''' Builds a separate list, converting each element in the order the source list enumerates, so
    ''' changes to the returned ListaInfoSO do not touch the wrapped object's list; an empty source
    ''' gives an empty list.
    ''' </summary>
    Public Function GetOperatingSystemList() As ListaInfoSO
        Dim listaSO As List(Of VelraNo.ClsInfoSO) = Me._obj.GetOperatingSystemList()
        Dim newLista As New ListaInfoSO
        For Each so As VelraNo.ClsInfoSO In listaSO
            newLista.Add(so.Convert())
        Next
        Return newLista
    End Function

    Public Function GetOperatingSystemName(soID As TipoSOenum) As String
        Return Me._obj.GetOperatingSystemName(soID)
    End Function

    Public Function Is64BitProcess() As Boolean
        Return Me._obj.Is64BitProcess()
    End Function

    Public Function Is64BitOperatingSystem() As Boolean
        Return Me._obj.Is64BitOperatingSystem()
    End Function

    ''' <summary>
    ''' Copies each key/value pair into a new ParClaveValor, keeping the source order, so COM
    ''' clients get this library's pair type instead of KeyValuePair.
    ''' </summary>
    Public Function ObtenerVariablesEntorno() As ListaParClaveValor
        Dim lista As New ListaParClaveValor
        Dim listaVars As List(Of KeyValuePair(Of String, String)) = Me._obj.ObtenerVariablesEntorno()
        For Each par As KeyValuePair(Of String, String) In listaVars
            lista.Add(New ParClaveValor() With {
                .Key = par.Key,
                .Value = par.Value})
        Next
        Return lista
    End Function

    Public Function UACEnabled() As Boolean
        Return Me._obj.UACEnabled
    End Function

    Public Function GetFileExtentionInfo(assocStr As VelraNo.ClsSistemaOperativo.AssocStr, doctype As String) As String
        Return Me._obj.GetFileExtentionInfo(assocStr, doctype)
    End Function

    Public Function GetUserName() As String
        Return Me._obj.GetUserName
    End Function

    Public Function GetMachineName() As String
        Return Me._obj.GetMachineName
    End Function

    Public Function GetMachineFullName() As String
        Return Me._obj.GetMachineFullName
    End Function
End Class

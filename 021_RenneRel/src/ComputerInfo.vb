' Exposes machine information to COM. ComputerInfo wraps one ClsComputerInfo and forwards the
' string-returning calls directly. It repackages the key/value collection into COM-visible list
' and pair types.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo

<ComClass(ComputerInfo.ClassId, ComputerInfo.InterfaceId, ComputerInfo.EventsId)> _
Public Class ComputerInfo

#Region "GUID de COM"
    Public Const ClassId As String = "3066b962-276b-48c0-917b-f0b6095728f0"
    Public Const InterfaceId As String = "502d618d-81b3-4a0a-a904-01d595a215c6"
    Public Const EventsId As String = "43850c37-0c38-4966-a610-16b67b1f50e5"
#End Region

    Private _obj As ClsComputerInfo


    Public Sub New()
        _obj = New ClsComputerInfo
    End Sub
    Function GetUniqueID() As String
        Return _obj.GetUniqueID()
    End Function
    Function GetComputerInfoAsXml() As String
        Return _obj.GetComputerInfoAsXml()
    End Function

    Function GetMachineGuid() As String
        Return _obj.GetMachineGuid()

    End Function

    ''' <summary>
    ''' Copies each pair, in enumeration order, into a new ParClaveValor. Two source pairs give a
    ''' two-item list, and an empty source gives an empty list. Duplicate keys are kept as separate
    ''' items because the list adds each one.
    ''' </summary>
    Function GetComputerInfo() As ListaParClaveValor
        Dim result As New ListaParClaveValor
        For Each par As KeyValuePair(Of String, String) In _obj.GetComputerInfo
            Dim t As New ParClaveValor With {.Key = par.Key,
            .Value = par.Value}
            result.Add(t)
        Next
        Return result
    End Function

End Class

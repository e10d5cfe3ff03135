''' <summary>
''' COM-visible holder for miscellaneous identity settings; it keeps the settings store given by its
''' owner, but its one member, dummy, returns an empty string without using the store.
''' </summary>
<ComClass("ba812a65-6b54-4260-9460-48fb12c77cd0", "90a5859a-cf63-4621-885a-312268cd6b05", "c8dc91eb-18a2-4f1b-aa5c-65154459220a")> _
Public Class ClsOtrosIdentidad
    Implements IPrileMex.IOtrosIdentidad

#Region "Declaraciones variables internas"

    Private _inis As ClsInisNotarnet

#End Region


#Region "Inicializacion"

    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        _inis = inisNotarnet
    End Sub

#End Region


#Region "Miembros de la interfaz"


    Public ReadOnly Property dummy() As String Implements IPrileMex.IOtrosIdentidad.dummy
        Get
            Return ""
        End Get
    End Property

#End Region

End Class

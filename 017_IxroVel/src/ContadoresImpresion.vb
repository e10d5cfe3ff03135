Imports PelleVan

<ComClass("d3861f88-c62e-44be-a614-425b0ba82e99", "8fdec5a4-738d-49e9-93c5-49040ec7ebb4", "51678464-7778-4160-b19b-c29a7d4c15f6")> _
Public Class ContadoresImpresion

#Region "GUIDs COM"

    ' Estos GUIDs proporcionan la identidad COM de esta clase 
    ' y de sus interfaces COM. Si los cambia, los clientes existentes ya 
    ' no serán capaces de tener acceso a la clase.
    Public Const ClassId As String = "d3861f88-c62e-44be-a614-425b0ba82e99"
    Public Const InterfaceId As String = "8fdec5a4-738d-49e9-93c5-49040ec7ebb4"
    Public Const EventsId As String = "51678464-7778-4160-b19b-c29a7d4c15f6"

#End Region

    Private _obj As ClsContadoresImpresion = Nothing
    Sub New(obj As ClsContadoresImpresion)
        _obj = obj
    End Sub

    ''' <summary>
    ''' Counter values travel as strings in both directions, and nothing here parses or increments
    ''' them. The counter name reaches the library unchanged. COM sees this as a property that takes
    ''' an argument.
    ''' </summary>
    Public Property Folio(strNombreContador As String) As String
        Get
            Return _obj.Folio(strNombreContador)
        End Get
        Set(value As String)
            _obj.Folio(strNombreContador) = value
        End Set
    End Property

    Public Property Serie(strNombreContador As String) As String
        Get
            Return _obj.Serie(strNombreContador)
        End Get
        Set(value As String)
            _obj.Serie(strNombreContador) = value
        End Set
    End Property

End Class

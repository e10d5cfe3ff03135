''' <summary>
''' Exposes the read/write Polizas and Raiz strings of a PelleVan.ClsCarpetasModelos to COM. It
''' stores nothing itself: reads and writes both go to the wrapped instance.
''' </summary>
<ComClass("f7b03a5a-01f2-418f-b1ce-e40a142c84d9", "8d925176-28dd-41a9-8ac2-db7fb59e8db9", "e90d09ec-78e4-4d59-bf07-c3d801e1b5f4")>
Public Class CarpetasModelos

    Public Const ClassId As String = "f7b03a5a-01f2-418f-b1ce-e40a142c84d9"
    Public Const InterfaceId As String = "8d925176-28dd-41a9-8ac2-db7fb59e8db9"
    Public Const EventsId As String = "e90d09ec-78e4-4d59-bf07-c3d801e1b5f4"

    Private _obj As PelleVan.ClsCarpetasModelos

    Public Sub New(ByVal obj As PelleVan.ClsCarpetasModelos)
        _obj = obj
    End Sub


    Public Property Polizas() As String
        Get
            Return _obj.Polizas
        End Get
        Set(ByVal value As String)
            _obj.Polizas = value
        End Set
    End Property


    ''' <summary>
    ''' Assigning Raiz only updates the inner object. Whether Polizas changes with it depends on
    ''' that object, not on this wrapper.
    ''' </summary>
    Public Property Raiz() As String
        Get
            Return _obj.Raiz
        End Get
        Set(ByVal value As String)
            _obj.Raiz = value
        End Set
    End Property

End Class

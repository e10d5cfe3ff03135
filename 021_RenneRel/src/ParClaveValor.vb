' Holds one key string and one value string as the element of ListaParClaveValor. It has no Equals
' override, so that list matches pairs by text itself.
Option Explicit On
Option Infer Off
Option Strict On

<ComClass(ParClaveValor.ClassId, ParClaveValor.InterfaceId, ParClaveValor.EventsId)> _
Public Class ParClaveValor

    Public Const ClassId As String = "ebcfcf85-f91e-4a10-8b71-3490c314190e"
    Public Const InterfaceId As String = "2d676c67-7fba-412c-ac9e-585130e25d13"
    Public Const EventsId As String = "bc0c4770-ce0a-402d-ad5f-49f18af53fd7"

    Private _key As String
    Private _value As String

    ''' <summary>
    ''' Accepts Nothing, but several list lookups call ToLower on stored keys and values and then
    ''' fail.
    ''' </summary>
    Public Property Key As String
        Get
            Return _key
        End Get
        Set(ByVal value As String)
            _key = value
        End Set
    End Property
    Public Property Value As String
        Get
            Return _value
        End Get
        Set(ByVal val As String)
            _value = val
        End Set
    End Property

End Class

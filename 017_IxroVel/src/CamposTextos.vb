' -----------------------------------------------------------
' Clase CamposTextos
' -----------------------------------------------------------

Imports PelleVan.Textos.ClsCampoTextos
''' <summary>
''' The ComClass attribute takes its class, interface and events GUIDs from the three constants
''' below, so editing a constant changes the identity COM clients register and bind to.
''' </summary>
<ComClass(CamposTextos.ClassId, CamposTextos.InterfaceId, CamposTextos.EventsId)> _
Public Class CamposTextos
    Implements System.Collections.IEnumerable
    ' -- Identificadores para el uso desde COM --
    Public Const ClassId As String = "3342d386-2310-4679-a52f-795275828e8f"
    Public Const InterfaceId As String = "c7d380d1-5d81-4096-abba-0724995bc777"
    Public Const EventsId As String = "ca93a70c-96c2-45ef-a35b-03ac85c65713"

	'Implementación local
    Private _obj As PelleVan.Textos.ClsCamposTextos

    ''' <summary>
    ''' The reference is stored without a check, and every member forwards to it. A Nothing argument
    ''' therefore raises a NullReferenceException on the first member access, not here.
    ''' </summary>
    Public Sub New(obj As PelleVan.Textos.ClsCamposTextos)
        _obj = obj
    End Sub

    ''' <summary>
    ''' The wrapped collection does the lookup. Its result then passes through
    ''' CastCacheHelper.CastCache to become the CampoTextos this property returns.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property

    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada
        End Get
    End Property

    ''' <summary>
    ''' The wrapped enumerator is returned unchanged. For Each therefore yields exactly what the
    ''' wrapped collection yields, without the CastCacheHelper conversion that the two lookup
    ''' properties apply.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return _obj.GetEnumerator
    End Function


    ''' <summary>
    ''' Both get and set go straight to the wrapped object. This class keeps no copy of the flag.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            _obj.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

End Class

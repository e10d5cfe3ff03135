Imports PelleVan.Textos

''' <summary>
''' COM wrapper over ClsCamposOtorgantes (the grantors' fields), which Campos.Otorgantes hands out;
''' like the other field groups it forwards to the wrapped object, and its fields are reached by
''' name or id.
''' </summary>
<ComClass(CamposOtorgantes.ClassId, CamposOtorgantes.InterfaceId, CamposOtorgantes.EventsId)> _
Public Class CamposOtorgantes : Implements System.Collections.IEnumerable

    ''' <summary>
    ''' The ComClass attribute reads these constants rather than literal strings, so the attribute
    ''' and the constants cannot drift apart.
    ''' </summary>
    Public Const ClassId As String = "42dc7f7c-61b4-41f9-a99c-130738c69827"
    Public Const InterfaceId As String = "d1c14268-66f4-41cf-b062-afd00103d531"
    Public Const EventsId As String = "bcec7afe-25a9-4acf-adbc-dbff8712f1d8"

    ''' <summary>
    ''' Every member dereferences this without a Nothing check, so the constructor needs a
    ''' non-Nothing object.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposOtorgantes

    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposOtorgantes)
        _obj = obj
    End Sub

    Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            ' Same CastCache path as in the other field groups, so lookups by id and by name both
            ' return CampoTextos.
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
    ''' The wrapped enumerator is returned as is, so For Each yields its items without CastCache.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return _obj.GetEnumerator()
    End Function

    ''' <summary>
    ''' The flag lives on the wrapped object, so every holder of that object sees a change.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            _obj.GuardarCambiosInmediatamente = value
        End Set
    End Property

    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

End Class

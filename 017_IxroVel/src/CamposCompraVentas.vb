' Exposes a PelleVan.Textos.ClsCamposCompraVentas to COM through a wrapper that receives it in the
' constructor and keeps no other state. Each field property reads the inner field and passes it
' through CastCacheHelper.CastCache to return it as CampoTextos. Plain values, the setting for
' saving changes and the enumerator go straight to the inner object. Changes made through this
' wrapper therefore land on the shared inner object.
Imports System.Collections

''' <summary>
''' The three GUIDs here are repeated as the constants below; the two copies must stay equal.
''' </summary>
<ComClass("a5dabcf5-588d-49ee-aaa2-e6be5d277523", "febe588a-09e4-4b4f-82f9-c920556ff7ea", "888bb61d-6963-4168-9bd7-db1549b1aeea")>
Public Class CamposCompraVentas
    Implements IEnumerable
    Public Const ClassId As String = "a5dabcf5-588d-49ee-aaa2-e6be5d277523"
    Public Const InterfaceId As String = "febe588a-09e4-4b4f-82f9-c920556ff7ea"
    Public Const EventsId As String = "888bb61d-6963-4168-9bd7-db1549b1aeea"
    ''' <summary>
    ''' Every member dereferences this field, so the constructor needs an object that is not
    ''' Nothing; otherwise the first access throws NullReferenceException.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposCompraVentas
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposCompraVentas)
        _obj = obj
    End Sub

    Public ReadOnly Property Adquisicion_Codigo() As CampoTextos
        Get
            Adquisicion_Codigo = CastCacheHelper.CastCache(_obj.Adquisicion_Codigo)
        End Get
    End Property
    Public ReadOnly Property Adquisicion_Descripcion() As CampoTextos
        Get
            Adquisicion_Descripcion = CastCacheHelper.CastCache(_obj.Adquisicion_Descripcion)
        End Get
    End Property
    ''' <summary>
    ''' The id is passed unchanged; what an unknown id returns is decided by the inner CampoPorId
    ''' and then by CastCache.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            CampoPorId = CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property
    ''' <summary>
    ''' The name is forwarded as given, with no trimming or case change in this wrapper.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            CampoPorNombre = CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property
    Public ReadOnly Property ConstanteAsociada() As String
        Get
            ConstanteAsociada = _obj.ConstanteAsociada
        End Get
    End Property
    ''' <summary>
    ''' The enumerator is the inner object's own, so For Each yields the inner items as they are,
    ''' not the CampoTextos wrappers that the named properties return.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        GetEnumerator = _obj.GetEnumerator()
    End Function
    ''' <summary>
    ''' The count comes from the inner object, so it matches what the enumerator walks over.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            NumeroCampos = _obj.NumeroCampos
        End Get
    End Property
    Public ReadOnly Property Gastos_Codigo() As CampoTextos
        Get
            Gastos_Codigo = CastCacheHelper.CastCache(_obj.Gastos_Codigo)
        End Get
    End Property
    Public ReadOnly Property Gastos_Descripcion() As CampoTextos
        Get
            Gastos_Descripcion = CastCacheHelper.CastCache(_obj.Gastos_Descripcion)
        End Get
    End Property
    ''' <summary>
    ''' The flag is stored on the inner object, not here, so any other code holding that same object
    ''' sees the value set through this wrapper.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            GuardarCambiosInmediatamente = _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            _obj.GuardarCambiosInmediatamente = value
        End Set
    End Property
    Public ReadOnly Property Posesion_Codigo() As CampoTextos
        Get
            Posesion_Codigo = CastCacheHelper.CastCache(_obj.Posesion_Codigo)
        End Get
    End Property
    Public ReadOnly Property Posesion_Descripcion() As CampoTextos
        Get
            Posesion_Descripcion = CastCacheHelper.CastCache(_obj.Posesion_Descripcion)
        End Get
    End Property
    Public ReadOnly Property PrecioFormaPago_Codigo() As CampoTextos
        Get
            PrecioFormaPago_Codigo = CastCacheHelper.CastCache(_obj.PrecioFormaPago_Codigo)
        End Get
    End Property
    Public ReadOnly Property PrecioFormaPago_Descripcion() As CampoTextos
        Get
            PrecioFormaPago_Descripcion = CastCacheHelper.CastCache(_obj.PrecioFormaPago_Descripcion)
        End Get
    End Property
    Public ReadOnly Property PrecioMedioMercado_Codigo() As CampoTextos
        Get
            PrecioMedioMercado_Codigo = CastCacheHelper.CastCache(_obj.PrecioMedioMercado_Codigo)
        End Get
    End Property
    Public ReadOnly Property PrecioMedioMercado_Descripcion() As CampoTextos
        Get
            PrecioMedioMercado_Descripcion = CastCacheHelper.CastCache(_obj.PrecioMedioMercado_Descripcion)
        End Get
    End Property
    Public ReadOnly Property Responsabilidad_Codigo() As CampoTextos
        Get
            Responsabilidad_Codigo = CastCacheHelper.CastCache(_obj.Responsabilidad_Codigo)
        End Get
    End Property
    Public ReadOnly Property Responsabilidad_Descripcion() As CampoTextos
        Get
            Responsabilidad_Descripcion = CastCacheHelper.CastCache(_obj.Responsabilidad_Descripcion)
        End Get
    End Property
End Class

Imports System.Collections

''' <summary>
''' The members mirror CamposCompraVentas but in a different order. Each class has its own GUIDs,
''' and the order is fixed by its own early-bound clients, so aligning the two would break them.
''' </summary>
<ComClass("ee97c5cc-0e3d-499a-9e0f-9943bf52ca19", "85946dd5-b16a-434f-bfce-aa6590fe27b5", "654ad3a9-9c4a-46b8-a52f-0b3c12d154fc")>
Public Class CamposDecHer
    Implements IEnumerable
    ''' <summary>
    ''' These constants hold the same strings as the ComClass attribute literals; editing one
    ''' without the other gives the class two different identities.
    ''' </summary>
    Public Const ClassId As String = "ee97c5cc-0e3d-499a-9e0f-9943bf52ca19"
    Public Const InterfaceId As String = "85946dd5-b16a-434f-bfce-aa6590fe27b5"
    Public Const EventsId As String = "654ad3a9-9c4a-46b8-a52f-0b3c12d154fc"
    ''' <summary>
    ''' As in CamposCompraVentas, no Nothing check guards this object.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposDecHer
    ''' <summary>
    ''' Only the reference is stored, so every property reads the live state of the wrapped object,
    ''' not a snapshot taken here.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposDecHer)
        _obj = obj
    End Sub

    ''' <summary>
    ''' The Short id limits callers to -32768 to 32767, and out-of-range handling is left to the
    ''' wrapped CampoPorId.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            ' Whatever the wrapped lookup returns for an id, including an unknown one, is passed
            ' to CastCache, so the result for a missing field depends on both.
            CampoPorId = CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property
    ''' <summary>
    ''' The name is passed unchanged, so matching rules such as case come from the wrapped
    ''' CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            CampoPorNombre = CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property
    ''' <summary>
    ''' A plain String, forwarded without CastCache.
    ''' </summary>
    Public ReadOnly Property ConstanteAsociada() As String
        Get
            ConstanteAsociada = _obj.ConstanteAsociada
        End Get
    End Property
    ''' <summary>
    ''' Read from the wrapped object on each access, not cached, so it follows that object's current
    ''' field count.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            NumeroCampos = _obj.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Setting this writes the wrapped object's flag, so every holder of that object sees the
    ''' change.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            GuardarCambiosInmediatamente = _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            _obj.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' Items are yielded unwrapped, unlike CampoPorId and the DH properties, which return
    ''' CampoTextos.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        GetEnumerator = _obj.GetEnumerator()
    End Function
    ''' <summary>
    ''' Every DH field is read-only and goes through CastCache. With no setter, a field cannot be
    ''' replaced through this wrapper, only read.
    ''' </summary>
    Public ReadOnly Property DHConyuge() As CampoTextos
        Get
            DHConyuge = CastCacheHelper.CastCache(_obj.DHConyuge)
        End Get
    End Property
    Public ReadOnly Property DHEdad() As CampoTextos
        Get
            ' Age comes back as a CampoTextos like every other DH field; no numeric conversion
            ' happens in this wrapper.
            DHEdad = CastCacheHelper.CastCache(_obj.DHEdad)
        End Get
    End Property
    Public ReadOnly Property DHEstado() As CampoTextos
        Get
            DHEstado = CastCacheHelper.CastCache(_obj.DHEstado)
        End Get
    End Property
    ''' <summary>
    ''' Each of the three date fields (Aut, Fac, Nac) is returned as a CampoTextos; no date parsing
    ''' or validation happens here.
    ''' </summary>
    Public ReadOnly Property DHFechaAut() As CampoTextos
        Get
            DHFechaAut = CastCacheHelper.CastCache(_obj.DHFechaAut)
        End Get
    End Property
    Public ReadOnly Property DHFechaFac() As CampoTextos
        Get
            DHFechaFac = CastCacheHelper.CastCache(_obj.DHFechaFac)
        End Get
    End Property
    Public ReadOnly Property DHFechaNac() As CampoTextos
        Get
            DHFechaNac = CastCacheHelper.CastCache(_obj.DHFechaNac)
        End Get
    End Property
    ''' <summary>
    ''' Lugar, Muni, Prov and Pais come in separate Aut, Fac and Nac variants, and each one is
    ''' fetched independently from the wrapped object.
    ''' </summary>
    Public ReadOnly Property DHLugarAut() As CampoTextos
        Get
            DHLugarAut = CastCacheHelper.CastCache(_obj.DHLugarAut)
        End Get
    End Property
    Public ReadOnly Property DHLugarFac() As CampoTextos
        Get
            DHLugarFac = CastCacheHelper.CastCache(_obj.DHLugarFac)
        End Get
    End Property
    Public ReadOnly Property DHLugarNac() As CampoTextos
        Get
            DHLugarNac = CastCacheHelper.CastCache(_obj.DHLugarNac)
        End Get
    End Property
    Public ReadOnly Property DHMadre() As CampoTextos
        Get
            DHMadre = CastCacheHelper.CastCache(_obj.DHMadre)
        End Get
    End Property
    Public ReadOnly Property DHMuniAut() As CampoTextos
        Get
            DHMuniAut = CastCacheHelper.CastCache(_obj.DHMuniAut)
        End Get
    End Property
    Public ReadOnly Property DHMuniNac() As CampoTextos
        Get
            DHMuniNac = CastCacheHelper.CastCache(_obj.DHMuniNac)
        End Get
    End Property
    ''' <summary>
    ''' Despite the name, this returns a CampoTextos field, not a count; the Integer count of fields
    ''' is NumeroCampos.
    ''' </summary>
    Public ReadOnly Property DHNumeroPartes() As CampoTextos
        Get
            DHNumeroPartes = CastCacheHelper.CastCache(_obj.DHNumeroPartes)
        End Get
    End Property
    Public ReadOnly Property DHObservaciones() As CampoTextos
        Get
            DHObservaciones = CastCacheHelper.CastCache(_obj.DHObservaciones)
        End Get
    End Property
    Public ReadOnly Property DHPadre() As CampoTextos
        Get
            DHPadre = CastCacheHelper.CastCache(_obj.DHPadre)
        End Get
    End Property
    Public ReadOnly Property DHPaisFac() As CampoTextos
        Get
            DHPaisFac = CastCacheHelper.CastCache(_obj.DHPaisFac)
        End Get
    End Property
    Public ReadOnly Property DHPaisNac() As CampoTextos
        Get
            DHPaisNac = CastCacheHelper.CastCache(_obj.DHPaisNac)
        End Get
    End Property
    Public ReadOnly Property DHProvAut() As CampoTextos
        Get
            DHProvAut = CastCacheHelper.CastCache(_obj.DHProvAut)
        End Get
    End Property
    Public ReadOnly Property DHProvFac() As CampoTextos
        Get
            DHProvFac = CastCacheHelper.CastCache(_obj.DHProvFac)
        End Get
    End Property
    Public ReadOnly Property DHProvNac() As CampoTextos
        Get
            DHProvNac = CastCacheHelper.CastCache(_obj.DHProvNac)
        End Get
    End Property
    Public ReadOnly Property DHSexo() As CampoTextos
        Get
            DHSexo = CastCacheHelper.CastCache(_obj.DHSexo)
        End Get
    End Property
    ''' <summary>
    ''' The last-address fields form a trio (address, country, province), each fetched and cast on
    ''' its own.
    ''' </summary>
    Public ReadOnly Property DHUltimoDomicilio() As CampoTextos
        Get
            DHUltimoDomicilio = CastCacheHelper.CastCache(_obj.DHUltimoDomicilio)
        End Get
    End Property
    Public ReadOnly Property DHUltimoDomicilioPais() As CampoTextos
        Get
            DHUltimoDomicilioPais = CastCacheHelper.CastCache(_obj.DHUltimoDomicilioPais)
        End Get
    End Property
    Public ReadOnly Property DHUltimoDomicilioProv() As CampoTextos
        Get
            ' Last member in the COM order; new members must be added after it so existing
            ' early-bound slots keep their positions.
            DHUltimoDomicilioProv = CastCacheHelper.CastCache(_obj.DHUltimoDomicilioProv)
        End Get
    End Property
End Class

' Wraps a PelleVan.Textos.ClsCamposObjetos instance and exposes its fields to COM callers. Each
' field property reads the same-named member of the wrapped object and passes it through
' CastCacheHelper.CastCache, so callers receive a CampoTextos rather than the library's own field
' type. ConstanteAsociada, NumeroCampos, GuardarCambiosInmediatamente and enumeration go straight
' to the wrapped object without that conversion. The only state is the wrapped reference, supplied
' once by the constructor, so every member depends on that constructor argument not being Nothing.
Imports System.Runtime.InteropServices
''' <summary>
''' ComClass makes the compiler generate a COM class interface and an events interface registered
''' under the three GUIDs below. Implementing IEnumerable lets COM clients such as VB6 loop over the
''' object with For Each.
''' </summary>
<ComClass(CamposObjetos.ClassId, CamposObjetos.InterfaceId, CamposObjetos.EventsId)> _
Public Class CamposObjetos
    Implements IEnumerable

    ''' <summary>
    ''' Registered COM clients bind to these identifiers. If any of them changes, clients built
    ''' against the old values can no longer reach this class until it is re-registered and they are
    ''' rebuilt.
    ''' </summary>
    Public Const ClassId As String = "926c1c34-ea24-4415-ade8-886c4321de1b"
    Public Const InterfaceId As String = "60f8d678-3a31-44ee-9c0f-f084aaea2102"
    Public Const EventsId As String = "eed12243-b78e-4fc3-8cf3-7c64b369e82e"

    ''' <summary>
    ''' This is the single backing reference, set in New and never reassigned or checked. If New
    ''' received Nothing, every member below throws NullReferenceException on first use.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposObjetos

#Region "Constructors"
    ''' <summary>
    ''' This is the only constructor, and it takes the library object. COM activation needs a public
    ''' parameterless constructor, so COM cannot create this class itself; COM callers get an
    ''' instance only after .NET code builds one and hands it out.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposObjetos)
        _obj = obj
    End Sub
#End Region

    Public ReadOnly Property Aj() As CampoTextos
        Get
            ' Every CampoTextos property in this class follows this pattern. It reads the wrapped
            ' object's member on each call and lets CastCacheHelper.CastCache produce the
            ' CampoTextos. This class stores none of the results.
            Return CastCacheHelper.CastCache(_obj.Aj)
        End Get
    End Property

    Public ReadOnly Property Barrio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Barrio)
        End Get
    End Property

    Public ReadOnly Property C50() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.C50)
        End Get
    End Property

    Public ReadOnly Property Calle() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Calle)
        End Get
    End Property

    ''' <summary>
    ''' ComVisible(False) hides this indexed lookup from COM, so COM callers must use CampoPorNombre
    ''' instead. .NET callers can still pass a Short id. What happens for an unknown id is decided
    ''' by the wrapped object's CampoPorId.
    ''' </summary>
    <ComVisible(False)> _
    Public ReadOnly Property CampoPorId(ByVal id As Short) As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property

    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As CampoTextos
        Get
            ' The name is passed unchanged to the wrapped object's lookup, and its result goes
            ' through the same CastCache conversion as the fixed properties.
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    Public ReadOnly Property Ciudad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Ciudad)
        End Get
    End Property

    Public ReadOnly Property Clave() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Clave)
        End Get
    End Property

    Public ReadOnly Property CodigoExencion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoExencion)
        End Get
    End Property

    Public ReadOnly Property CodigoFiscalidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoFiscalidad)
        End Get
    End Property

    Public ReadOnly Property CodigoObjeto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoObjeto)
        End Get
    End Property

    Public ReadOnly Property CodigoPostal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoPostal)
        End Get
    End Property

    Public ReadOnly Property CodTipoInformacionCatastral() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodTipoInformacionCatastral)
        End Get
    End Property

    Public ReadOnly Property ConstanteAsociada() As String
        Get
            ' The wrapped object's String is returned as is. Unlike the field properties, it does
            ' not go through CastCacheHelper.
            Return _obj.ConstanteAsociada
        End Get
    End Property

    Public ReadOnly Property Descripcion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Descripcion)
        End Get
    End Property

    Public ReadOnly Property DescripcionObjetosFiscalidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.DescripcionObjetosFiscalidad)
        End Get
    End Property

    Public ReadOnly Property ExencionDescripcion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ExencionDescripcion)
        End Get
    End Property

    Public ReadOnly Property FincaRegistral() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.FincaRegistral)
        End Get
    End Property

    Public ReadOnly Property FolioInscripcion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.FolioInscripcion)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' This returns the wrapped object's enumerator directly, so For Each yields the library's
        ' own items, not CampoTextos values from CastCache. Code that needs CampoTextos should
        ' fetch items through the properties or CampoPorNombre.
        Return _obj.GetEnumerator()
    End Function

    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            ' The setter writes straight through to the wrapped object. The flag lives there, not
            ' in this wrapper, so reading it back returns whatever the wrapped object now holds.
            _obj.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    Public ReadOnly Property InformacionRegistral() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.InformacionRegistral)
        End Get
    End Property

    Public ReadOnly Property Inscripcion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Inscripcion)
        End Get
    End Property

    Public ReadOnly Property Iva() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Iva)
        End Get
    End Property

    Public ReadOnly Property Libro() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Libro)
        End Get
    End Property

    Public ReadOnly Property NombreObjeto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombreObjeto)
        End Get
    End Property

    Public ReadOnly Property NumeroCampos() As Integer
        Get
            ' The count comes straight from the wrapped object and is not compared with the number
            ' of properties declared in this class.
            Return _obj.NumeroCampos
        End Get
    End Property

    Public ReadOnly Property NumeroFijo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroFijo)
        End Get
    End Property

    Public ReadOnly Property NumeroFinca() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NumeroFinca)
        End Get
    End Property

    Public ReadOnly Property Os() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Os)
        End Get
    End Property

    Public ReadOnly Property Plusvalia() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Plusvalia)
        End Get
    End Property

    Public ReadOnly Property Precio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Precio)
        End Get
    End Property

    Public ReadOnly Property PrecioSumaObjetosFiscalidad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PrecioSumaObjetosFiscalidad)
        End Get
    End Property

    Public ReadOnly Property PresentacionFax() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.PresentacionFax)
        End Get
    End Property

    Public ReadOnly Property Provincia() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Provincia)
        End Get
    End Property

    Public ReadOnly Property ReferenciaCatastral() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ReferenciaCatastral)
        End Get
    End Property

    Public ReadOnly Property ReferenciaCatastralNumero() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ReferenciaCatastralNumero)
        End Get
    End Property

    Public ReadOnly Property RegimenEspecial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.RegimenEspecial)
        End Get
    End Property

    Public ReadOnly Property Registro() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Registro)
        End Get
    End Property

    Public ReadOnly Property Seccion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Seccion)
        End Get
    End Property

    Public ReadOnly Property Superficie() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Superficie)
        End Get
    End Property

    Public ReadOnly Property TelefonoRegistro() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TelefonoRegistro)
        End Get
    End Property

    Public ReadOnly Property TipoInformacionCatastral() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.TipoInformacionCatastral)
        End Get
    End Property

    Public ReadOnly Property Tomo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tomo)
        End Get
    End Property

    Public ReadOnly Property Tp() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Tp)
        End Get
    End Property

    Public ReadOnly Property ValorCatastral() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.ValorCatastral)
        End Get
    End Property

End Class

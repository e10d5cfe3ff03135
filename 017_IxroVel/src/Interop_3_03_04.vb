' Exposes two field collections from PelleVan.Textos to COM clients by wrapping one library object
' per class and forwarding every member to it. Members that return a single field pass the
' library's result through CastCacheHelper.CastCache, so callers see IxroVel.CampoTextos rather
' than the library's own field type. Enumeration, the field count, the associated constant and the
' save flag go straight to the wrapped object with no conversion. Each wrapper keeps no state of
' its own beyond the wrapped reference, so changes made through it, such as the save flag, land on
' the shared library object.
Imports PelleVan.Textos

''' <summary>
''' The three constants below feed the ComClass attribute, which has Visual Basic generate the class
''' interface and the events interface under those identities.
''' </summary>
<ComClass(CamposM198.ClassId, CamposM198.InterfaceId, CamposM198.EventsId)> _
Public Class CamposM198 : Implements System.Collections.IEnumerable

#Region "Guids"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "e9ff32ad-c8c5-45a3-b986-659359568374"
    Public Const InterfaceId As String = "eb48bb05-517c-40dc-afc5-9dc00bfa5373"
    Public Const EventsId As String = "5e1a2842-48bc-49b6-95b5-f0da2c01cc3b"
#End Region

    ''' <summary>
    ''' The only state of the wrapper; it is set once in the constructor and every member reads
    ''' through it.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposM198

    ''' <summary>
    ''' There is no parameterless constructor, so COM clients cannot create this class themselves;
    ''' .NET code that already holds a ClsCamposM198 must build it. The argument is not checked, so
    ''' passing Nothing only fails later, with a NullReferenceException on the first member call.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposM198)
        _obj = obj
    End Sub

    ''' <summary>
    ''' The lookup by Short id is done entirely by the wrapped object, so its rules for unknown or
    ''' out-of-range ids apply unchanged. Only the found field is converted.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Short) As IxroVel.CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property

    ''' <summary>
    ''' Name matching, including case handling and behaviour for a name that does not exist, is
    ''' decided by the wrapped object's CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IxroVel.CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    ''' <summary>
    ''' Returned as is. Unlike the field properties, it is not passed through CastCache.
    ''' </summary>
    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada
        End Get
    End Property

    ''' <summary>
    ''' Returns the wrapped object's enumerator directly, so a For Each over this wrapper yields the
    ''' library's own items. Those items are not converted with CastCache, unlike the values
    ''' returned by CampoPorId and the named properties.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return _obj.GetEnumerator()
    End Function

    ''' <summary>
    ''' Reads and writes go straight to the wrapped object, so every other holder of the same
    ''' ClsCamposM198 sees the change at once.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            _obj.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Unqualified CampoTextos binds to the type in IxroVel, because the enclosing
    ''' namespace is searched before the imported NotarnetConfig.Textos.
    ''' </summary>
    Public ReadOnly Property M198ClaveCodigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198ClaveCodigo)
        End Get
    End Property

    ''' <summary>
    ''' This property and the named properties after it share one pattern: each reads one field of
    ''' the wrapped object and converts it with CastCache, adding no checks of its own. A new field
    ''' is exposed by copying this pattern with the matching member of ClsCamposM198.
    ''' </summary>
    Public ReadOnly Property M198ClaveDeclarado() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198ClaveDeclarado)
        End Get
    End Property

    Public ReadOnly Property M198ClaveOperacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198ClaveOperacion)
        End Get
    End Property

    Public ReadOnly Property M198CodigoEmisor() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198CodigoEmisor)
        End Get
    End Property

    Public ReadOnly Property M198CodigoRelacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198CodigoRelacion)
        End Get
    End Property

    Public ReadOnly Property M198Dni() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Dni)
        End Get
    End Property

    Public ReadOnly Property M198Domicilio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Domicilio)
        End Get
    End Property

    Public ReadOnly Property M198EmisorCodigoPostal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198EmisorCodigoPostal)
        End Get
    End Property

    Public ReadOnly Property M198EmisorMunicipio_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198EmisorMunicipio_Codigo)
        End Get
    End Property

    Public ReadOnly Property M198EmisorMunicipio_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198EmisorMunicipio_Texto)
        End Get
    End Property

    Public ReadOnly Property M198EmisorProvincia_Codigo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198EmisorProvincia_Codigo)
        End Get
    End Property

    Public ReadOnly Property M198EmisorProvincia_Texto() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198EmisorProvincia_Texto)
        End Get
    End Property

    Public ReadOnly Property M198FechaAdquisicion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198FechaAdquisicion)
        End Get
    End Property

    Public ReadOnly Property M198Folio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Folio)
        End Get
    End Property

    Public ReadOnly Property M198Hoja() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Hoja)
        End Get
    End Property

    Public ReadOnly Property M198Id() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Id)
        End Get
    End Property

    Public ReadOnly Property M198Id_operacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Id_operacion)
        End Get
    End Property

    Public ReadOnly Property M198Libro() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Libro)
        End Get
    End Property

    Public ReadOnly Property M198Nombre() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Nombre)
        End Get
    End Property

    Public ReadOnly Property M198NumeroTitulo_Final() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198NumeroTitulo_Final)
        End Get
    End Property

    Public ReadOnly Property M198NumeroTitulo_Inicial() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198NumeroTitulo_Inicial)
        End Get
    End Property

    Public ReadOnly Property M198NumeroTitulos() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198NumeroTitulos)
        End Get
    End Property

    Public ReadOnly Property M198Origen() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Origen)
        End Get
    End Property

    Public ReadOnly Property M198PoblacionRegistro() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198PoblacionRegistro)
        End Get
    End Property

    Public ReadOnly Property M198PrecioTotal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198PrecioTotal)
        End Get
    End Property

    Public ReadOnly Property M198PrecioUnitario() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198PrecioUnitario)
        End Get
    End Property

    Public ReadOnly Property M198Reduccion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Reduccion)
        End Get
    End Property

    Public ReadOnly Property M198Rendimiento() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Rendimiento)
        End Get
    End Property

    Public ReadOnly Property M198Representacion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Representacion)
        End Get
    End Property

    Public ReadOnly Property M198TipoReduccion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198TipoReduccion)
        End Get
    End Property

    Public ReadOnly Property M198TipoValor() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198TipoValor)
        End Get
    End Property

    Public ReadOnly Property M198Tomo() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198Tomo)
        End Get
    End Property

    Public ReadOnly Property M198TomoSeccion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198TomoSeccion)
        End Get
    End Property

    Public ReadOnly Property M198ValorAdquisicion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198ValorAdquisicion)
        End Get
    End Property

    Public ReadOnly Property M198ValorNominalTotal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198ValorNominalTotal)
        End Get
    End Property

    Public ReadOnly Property M198ValorNominalUnitario() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.M198ValorNominalUnitario)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the wrapped object, not from the properties declared here. It can
    ''' therefore differ from the number of named properties this class exposes.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property


End Class
''' <summary>
''' Wraps ClsCamposNotaria in the same way as CamposM198: field lookups are converted with
''' CastCache, and the other members are forwarded unchanged. Its three identities must differ from
''' those of CamposM198, or COM registration would let one class replace the other.
''' </summary>
<ComClass(CamposNotaria.ClassId, CamposNotaria.InterfaceId, CamposNotaria.EventsId)> _
Public Class CamposNotaria : Implements System.Collections.IEnumerable

#Region "Guids"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "fc6bba1b-baca-45c6-8fcf-70654a833f06"
    Public Const InterfaceId As String = "5b2ca621-3854-47bd-b892-00cc67506372"
    Public Const EventsId As String = "4b60d02e-f96d-4b31-a1c1-c27b1ebda806"
#End Region

    ''' <summary>
    ''' The wrapped notary field collection. As in CamposM198, it is assigned only by the
    ''' constructor and is not checked for Nothing.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCamposNotaria

    ''' <summary>
    ''' Only .NET code that already holds a ClsCamposNotaria can create this wrapper, because there
    ''' is no parameterless constructor for COM to call.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.Textos.ClsCamposNotaria)
        _obj = obj
    End Sub

    ''' <summary>
    ''' The id is handed to the wrapped object unchanged, and the field it returns is converted with
    ''' CastCache before it reaches the caller.
    ''' </summary>
    Public ReadOnly Property CampoPorId(ByVal id As Short) As IxroVel.CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorId(id))
        End Get
    End Property

    ''' <summary>
    ''' The field name is passed through as given, so matching and the result for an unknown name
    ''' depend entirely on ClsCamposNotaria.
    ''' </summary>
    Public ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IxroVel.CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    ''' <summary>
    ''' Each named notary field, from here to Telefono, is one wrapped member converted with
    ''' CastCache. They are declared in alphabetical order, mixed with the non-field members.
    ''' </summary>
    Public ReadOnly Property Ciudad() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Ciudad)
        End Get
    End Property

    Public ReadOnly Property CodigoPostal() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.CodigoPostal)
        End Get
    End Property

    Public ReadOnly Property Colegio() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Colegio)
        End Get
    End Property

    ''' <summary>
    ''' Plain pass-through string with no conversion.
    ''' </summary>
    Public ReadOnly Property ConstanteAsociada() As String
        Get
            Return _obj.ConstanteAsociada
        End Get
    End Property

    Public ReadOnly Property Direccion() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Direccion)
        End Get
    End Property

    Public ReadOnly Property Fax() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Fax)
        End Get
    End Property

    ''' <summary>
    ''' For Each over this wrapper yields the items of the wrapped object's enumerator directly,
    ''' without CastCache conversion.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return _obj.GetEnumerator()
    End Function

    ''' <summary>
    ''' No local copy is kept, so the value always reflects the wrapped object, including changes
    ''' made through other references to it.
    ''' </summary>
    Public Property GuardarCambiosInmediatamente() As Boolean
        Get
            Return _obj.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            _obj.GuardarCambiosInmediatamente = value
        End Set
    End Property

    Public ReadOnly Property NombreNotario() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.NombreNotario)
        End Get
    End Property

    ''' <summary>
    ''' Reported by the wrapped object. It is not derived from the eight named field properties of
    ''' this class.
    ''' </summary>
    Public ReadOnly Property NumeroCampos() As Integer
        Get
            Return _obj.NumeroCampos
        End Get
    End Property

    Public ReadOnly Property Provincia() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Provincia)
        End Get
    End Property

    Public ReadOnly Property SexoNotario() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.SexoNotario)
        End Get
    End Property

    Public ReadOnly Property Signado() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Signado)
        End Get
    End Property

    Public ReadOnly Property Telefono() As CampoTextos
        Get
            Return CastCacheHelper.CastCache(_obj.Telefono)
        End Get
    End Property


End Class

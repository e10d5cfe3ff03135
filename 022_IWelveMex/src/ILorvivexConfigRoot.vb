' Declares the contracts for a configuration object model: field catalogues grouped by document
' area under Textos, printer profiles, notary data, general settings, update checks and check
' dates, plus two enums. ClsCampos is the entry point for fields, handing out one collection
' interface per group, and each group exposes its entries as ClsCampoTextos objects that carry a
' Parent link back to their collection. Each type carries a fixed Guid from
' System.Runtime.InteropServices, so when exposed to COM it keeps a stable identity across builds.
' These are interfaces only, so persistence, lookup misses and string formats are all decided by
' the implementing classes.
Imports System.Runtime.InteropServices

Namespace Textos

    ''' <summary>
    ''' One field entry. Every descriptive attribute, Visible included, is a String, so any boolean
    ''' or numeric meaning is an encoding chosen by the implementer and must be parsed by callers.
    ''' Under COM's default dual layout, member order fixes vtable slots, so reordering or inserting
    ''' members here breaks early-bound clients built against this Guid.
    ''' </summary>
    <Guid("E6FF477B-FCC3-41D5-A033-88987C7A13A8")>
    Public Interface ClsCampoTextos
        ''' <summary>
        ''' Read-only back-reference to the owning collection, so a field cannot be reassigned to
        ''' another collection through this contract.
        ''' </summary>
        ReadOnly Property Parent() As ClsCamposTextos
        ''' <summary>
        ''' Id is Int32, but the group lookups CampoPorId take Int16, so a field whose Id is above
        ''' 32767 or below -32768 cannot be requested by id and must be reached by name or
        ''' enumeration.
        ''' </summary>
        Property Id() As Int32
        Property Nombre() As String
        Property Descripcion() As String
        Property Valor() As String
        Property FormatoDefecto() As String
        Property Aspecto() As String
        Property Visible() As String
        Property TipoDefecto() As String
        ''' <summary>
        ''' The two correspondence strings are declared as independent members, so an implementer
        ''' must back each one and callers cannot derive one from the other through this interface.
        ''' </summary>
        Property CorrespondenciaAccessWord() As String
        Property CorrespondenciaAccessWeb() As String
    End Interface

    ''' <summary>
    ''' Root of the field model. Each typed group property returns an interface that inherits
    ''' ClsCamposTextos, so any group can be passed where the base collection type is expected. The
    ''' two Devolver functions give the same base-typed access without naming a group at compile
    ''' time.
    ''' </summary>
    <Guid("2B91698F-432D-4113-8C65-8D44BAE0E864")>
    Public Interface ClsCampos
        ''' <summary>
        ''' Selects a group by a string key. The contract fixes no result for an unknown key, so
        ''' callers should not assume a non-Nothing return.
        ''' </summary>
        Function DevolverObjetoCampos(ByVal strTipoCampo As String) As ClsCamposTextos
        ''' <summary>
        ''' Returns base-typed collections as an array. Code that needs group-specific fields must
        ''' cast each element to the matching derived interface, such as ClsCamposEscrituras.
        ''' </summary>
        Function DevolverObjetosCampos() As ClsCamposTextos()

        ReadOnly Property Compraventas() As ClsCamposCompVent
        ReadOnly Property Decher() As ClsCamposDecHer
        ReadOnly Property Escrituras() As ClsCamposEscrituras
        ReadOnly Property Legitimaciones() As ClsCamposLegitimaciones
        ReadOnly Property M198() As ClsCamposM198
        ReadOnly Property Notaria() As ClsCamposNotaria
        ReadOnly Property Objetos() As ClsCamposObjetos
        ReadOnly Property Operaciones() As ClsCamposOperaciones
        ReadOnly Property Otorgantes() As ClsCamposOtorgantes
        ReadOnly Property Prestamo() As ClsCamposPrestamo
        ReadOnly Property Representantes() As ClsCamposRepresentantes
        ReadOnly Property Sociedades() As ClsCamposSociedades
        ReadOnly Property Testamentos() As ClsCamposTestamentos
        ''' <summary>
        ''' Unlike the group properties above it, this one returns ClsConstantesCampos, a different
        ''' type from the ClsCamposTextos-derived groups, so it is not reachable as a field
        ''' collection.
        ''' </summary>
        ReadOnly Property Constantes() As ClsConstantesCampos
    End Interface

    ''' <summary>
    ''' Group collection whose shape is repeated by every field group below. It inherits
    ''' ClsCamposTextos and redeclares the shared members with Shadows: a reference typed as this
    ''' interface binds to these declarations, while one typed as ClsCamposTextos binds to the base
    ''' members. If the base declares members with the same names, an implementing class must
    ''' implement both sets. The named properties then expose individual fields, here in _Codigo and
    ''' _Descripcion pairs.
    ''' </summary>
    <Guid("FA7E623D-F218-469C-AAD4-018C3799DB91")>
    Public Interface ClsCamposCompVent
        Inherits ClsCamposTextos
        ''' <summary>
        ''' A GetEnumerator method is enough for VB's For Each to loop over the collection. The
        ''' non-generic IEnumerator yields Object, so loop variables need a cast before
        ''' ClsCampoTextos members can be used with Option Strict on.
        ''' </summary>
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        ''' <summary>
        ''' Settable on each group interface separately, so one group's value is independent of
        ''' another's at the contract level.
        ''' </summary>
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        ''' <summary>
        ''' Takes an Int16, so ids outside -32768..32767 cannot be passed, even though
        ''' ClsCampoTextos.Id itself is Int32.
        ''' </summary>
        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        ''' <summary>
        ''' Marked Default, so group("SomeName") is shorthand for group.CampoPorNombre("SomeName").
        ''' VB only allows Default on a property with a parameter, which this one has.
        ''' </summary>
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        ''' <summary>
        ''' NumeroCampos is an Int32 count of the group, independent of the Int16 type used by
        ''' CampoPorId.
        ''' </summary>
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property Adquisicion_Codigo() As ClsCampoTextos
        ReadOnly Property Adquisicion_Descripcion() As ClsCampoTextos
        ReadOnly Property Gastos_Codigo() As ClsCampoTextos
        ReadOnly Property Gastos_Descripcion() As ClsCampoTextos
        ReadOnly Property Posesion_Codigo() As ClsCampoTextos
        ReadOnly Property Posesion_Descripcion() As ClsCampoTextos
        ReadOnly Property PrecioFormaPago_Codigo() As ClsCampoTextos
        ReadOnly Property PrecioFormaPago_Descripcion() As ClsCampoTextos
        ReadOnly Property PrecioMedioMercado_Codigo() As ClsCampoTextos
        ReadOnly Property PrecioMedioMercado_Descripcion() As ClsCampoTextos
        ReadOnly Property Responsabilidad_Codigo() As ClsCampoTextos
        ReadOnly Property Responsabilidad_Descripcion() As ClsCampoTextos
    End Interface

    ''' <summary>
    ''' Same Shadows-based shape as ClsCamposCompVent. The named fields all share the DH prefix, and
    ''' each returns a ClsCampoTextos from this group.
    ''' </summary>
    <Guid("1FE31A08-84BC-440D-B3A9-875418F8EF11")>
    Public Interface ClsCamposDecHer
        Inherits ClsCamposTextos
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property DHConyuge() As ClsCampoTextos
        ReadOnly Property DHEdad() As ClsCampoTextos
        ReadOnly Property DHEstado() As ClsCampoTextos
        ReadOnly Property DHFechaAut() As ClsCampoTextos
        ReadOnly Property DHFechaFac() As ClsCampoTextos
        ReadOnly Property DHFechaNac() As ClsCampoTextos
        ReadOnly Property DHLugarAut() As ClsCampoTextos
        ReadOnly Property DHLugarFac() As ClsCampoTextos
        ReadOnly Property DHLugarNac() As ClsCampoTextos
        ReadOnly Property DHMadre() As ClsCampoTextos
        ReadOnly Property DHMuniAut() As ClsCampoTextos
        ReadOnly Property DHMuniNac() As ClsCampoTextos
        ReadOnly Property DHNumeroPartes() As ClsCampoTextos
        ReadOnly Property DHObservaciones() As ClsCampoTextos
        ReadOnly Property DHPadre() As ClsCampoTextos
        ReadOnly Property DHPaisFac() As ClsCampoTextos
        ReadOnly Property DHPaisNac() As ClsCampoTextos
        ReadOnly Property DHProvAut() As ClsCampoTextos
        ReadOnly Property DHProvFac() As ClsCampoTextos
        ReadOnly Property DHProvNac() As ClsCampoTextos
        ReadOnly Property DHSexo() As ClsCampoTextos
        ReadOnly Property DHUltimoDomicilio() As ClsCampoTextos
        ReadOnly Property DHUltimoDomicilioPais() As ClsCampoTextos
        ReadOnly Property DHUltimoDomicilioProv() As ClsCampoTextos
    End Interface

    ''' <summary>
    ''' Same Shadows-based shape as the other groups, and the largest group in this file. Blank
    ''' lines split the named fields into clusters: general entries, Oficial through Signado, the
    ''' four Sustituto entries, and the two substitute-city and substitute-code entries.
    ''' </summary>
    <Guid("D30D1A34-1DEA-4237-826F-EE7385A0745A")>
    Public Interface ClsCamposEscrituras
        Inherits ClsCamposTextos
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property TipoDocumento() As ClsCampoTextos
        ReadOnly Property Bases() As ClsCampoTextos
        ReadOnly Property CodigoConcepto() As ClsCampoTextos
        ReadOnly Property CodigoNotario() As ClsCampoTextos
        ReadOnly Property DocEnPreparacion() As ClsCampoTextos
        ReadOnly Property Fecha() As ClsCampoTextos
        ReadOnly Property IVAEscritura() As ClsCampoTextos
        ''' <summary>
        ''' VB identifiers are case-insensitive, so no other member of this interface may use this
        ''' name in any other casing.
        ''' </summary>
        ReadOnly Property NOMBRECONCEPTOESCRITURA() As ClsCampoTextos
        ReadOnly Property NombreNotario() As ClsCampoTextos
        ReadOnly Property NombresAdquirentes() As ClsCampoTextos
        ReadOnly Property NombresTransmitentes() As ClsCampoTextos
        ReadOnly Property NumA() As ClsCampoTextos
        ReadOnly Property NumAdqExtranjero() As ClsCampoTextos
        ReadOnly Property NumAdqPFiscal() As ClsCampoTextos
        ReadOnly Property NumAdquirentes() As ClsCampoTextos
        ReadOnly Property NumeroCopiasAutorizadas() As ClsCampoTextos
        ReadOnly Property NumeroCopiasSimples() As ClsCampoTextos
        ReadOnly Property NumeroInmueblesTotales() As ClsCampoTextos
        ReadOnly Property NumeroObjetos() As ClsCampoTextos
        ReadOnly Property NumeroPeticion() As ClsCampoTextos
        ReadOnly Property NumeroProtocolo() As ClsCampoTextos
        ReadOnly Property NumOtorgantes() As ClsCampoTextos
        ReadOnly Property NumT() As ClsCampoTextos
        ReadOnly Property NumTraExtranjero() As ClsCampoTextos
        ReadOnly Property NumTransmitentes() As ClsCampoTextos
        ReadOnly Property NumTraPFiscal() As ClsCampoTextos

        ReadOnly Property Oficial() As ClsCampoTextos
        ReadOnly Property PresFax() As ClsCampoTextos
        ReadOnly Property SexoA() As ClsCampoTextos
        ReadOnly Property SexoAdquirentes() As ClsCampoTextos
        ReadOnly Property SexoOtorgantes() As ClsCampoTextos
        ReadOnly Property SexoT() As ClsCampoTextos
        ReadOnly Property SexoTransmitentes() As ClsCampoTextos
        ReadOnly Property Signado() As ClsCampoTextos

        ''' <summary>
        ''' The four Sustituto-prefixed fields are separate properties, so code that fills one does
        ''' not implicitly fill the others.
        ''' </summary>
        ReadOnly Property Sustituto() As ClsCampoTextos
        ReadOnly Property SustitutoMotivo() As ClsCampoTextos
        ReadOnly Property SustitutoSexo() As ClsCampoTextos
        ReadOnly Property SustitutoSignado() As ClsCampoTextos

        ReadOnly Property CiudadSustituto() As ClsCampoTextos
        ReadOnly Property CodigoNotarioSustituto() As ClsCampoTextos

        ReadOnly Property Tasa() As ClsCampoTextos
        ReadOnly Property TipoConcepto() As ClsCampoTextos
        ReadOnly Property TotalEscritura() As ClsCampoTextos
        ReadOnly Property TotalImpuestos() As ClsCampoTextos
        ReadOnly Property Idioma() As ClsCampoTextos
    End Interface

    ''' <summary>
    ''' Same Shadows-based shape as the other groups. Several names carry a trailing 1, which is
    ''' part of the member name and not an index parameter.
    ''' </summary>
    <Guid("21B20368-34E2-497C-A853-3EEFBB6C665C")>
    Public Interface ClsCamposLegitimaciones
        Inherits ClsCamposTextos
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property DNIRepresentado1() As ClsCampoTextos
        ReadOnly Property FechaTestimonio() As ClsCampoTextos
        ''' <summary>
        ''' Member name is used exactly as declared. Callers and implementers must match its
        ''' spelling, since a lookup through CampoPorNombre with a different spelling is a different
        ''' key.
        ''' </summary>
        ReadOnly Property NombreRespesentado1() As ClsCampoTextos
        ReadOnly Property NumeroTestimonio() As ClsCampoTextos
        ReadOnly Property Objeto() As ClsCampoTextos
        ReadOnly Property Parte1() As ClsCampoTextos
        ReadOnly Property TipoTestimonioFirmas1() As ClsCampoTextos
        ReadOnly Property TipoTestimonioFirmasIguales() As ClsCampoTextos
        ReadOnly Property TipoTestimonioFirmasPlural1() As ClsCampoTextos
        ReadOnly Property TipoTestimonioFirmasSingular1() As ClsCampoTextos
    End Interface

    ''' <summary>
    ''' Same Shadows-based shape as the other groups. Every named field carries the M198 prefix,
    ''' including M198Id and M198Id_operacion. These are ordinary field properties returning
    ''' ClsCampoTextos, unrelated to CampoPorId's Int16 parameter.
    ''' </summary>
    <Guid("B88F30F6-C20D-4E8F-A2BD-A812CA20D9F2")>
    Public Interface ClsCamposM198
        Inherits ClsCamposTextos
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property M198ClaveCodigo() As ClsCampoTextos
        ReadOnly Property M198ClaveDeclarado() As ClsCampoTextos
        ReadOnly Property M198ClaveOperacion() As ClsCampoTextos
        ReadOnly Property M198CodigoEmisor() As ClsCampoTextos
        ReadOnly Property M198CodigoRelacion() As ClsCampoTextos
        ReadOnly Property M198Dni() As ClsCampoTextos
        ReadOnly Property M198Domicilio() As ClsCampoTextos
        ReadOnly Property M198EmisorCodigoPostal() As ClsCampoTextos
        ReadOnly Property M198EmisorMunicipio_Codigo() As ClsCampoTextos
        ReadOnly Property M198EmisorMunicipio_Texto() As ClsCampoTextos
        ReadOnly Property M198EmisorProvincia_Codigo() As ClsCampoTextos
        ReadOnly Property M198EmisorProvincia_Texto() As ClsCampoTextos
        ReadOnly Property M198FechaAdquisicion() As ClsCampoTextos
        ReadOnly Property M198Folio() As ClsCampoTextos
        ReadOnly Property M198Hoja() As ClsCampoTextos
        ReadOnly Property M198Id() As ClsCampoTextos
        ReadOnly Property M198Id_operacion() As ClsCampoTextos
        ReadOnly Property M198Libro() As ClsCampoTextos
        ReadOnly Property M198Nombre() As ClsCampoTextos
        ReadOnly Property M198NumeroTitulo_Final() As ClsCampoTextos
        ReadOnly Property M198NumeroTitulo_Inicial() As ClsCampoTextos
        ReadOnly Property M198NumeroTitulos() As ClsCampoTextos
        ReadOnly Property M198Origen() As ClsCampoTextos
        ReadOnly Property M198PoblacionRegistro() As ClsCampoTextos
        ReadOnly Property M198PrecioTotal() As ClsCampoTextos
        ReadOnly Property M198PrecioUnitario() As ClsCampoTextos
        ReadOnly Property M198Reduccion() As ClsCampoTextos
        ReadOnly Property M198Rendimiento() As ClsCampoTextos
        ReadOnly Property M198Representacion() As ClsCampoTextos
        ReadOnly Property M198TipoReduccion() As ClsCampoTextos
        ReadOnly Property M198TipoValor() As ClsCampoTextos
        ReadOnly Property M198Tomo() As ClsCampoTextos
        ReadOnly Property M198TomoSeccion() As ClsCampoTextos
        ReadOnly Property M198ValorAdquisicion() As ClsCampoTextos
        ReadOnly Property M198ValorNominalTotal() As ClsCampoTextos
        ReadOnly Property M198ValorNominalUnitario() As ClsCampoTextos
    End Interface

    ''' <summary>
    ''' Same Shadows-based shape as the other groups, for a small set of fields. NombreNotario and
    ''' Signado also appear on ClsCamposEscrituras, but as members of a different interface they are
    ''' separate properties.
    ''' </summary>
    <Guid("26860908-3C07-45C0-8677-E68BBFBE4BCF")>
    Public Interface ClsCamposNotaria
        Inherits ClsCamposTextos
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property NombreNotario() As ClsCampoTextos
        ReadOnly Property Colegio() As ClsCampoTextos
        ReadOnly Property Ciudad() As ClsCampoTextos
        ReadOnly Property SexoNotario() As ClsCampoTextos
        ReadOnly Property Signado() As ClsCampoTextos
        ReadOnly Property Direccion() As ClsCampoTextos
        ReadOnly Property Telefono() As ClsCampoTextos
        ReadOnly Property Fax() As ClsCampoTextos
        ReadOnly Property CodigoPostal() As ClsCampoTextos
        ReadOnly Property Provincia() As ClsCampoTextos
    End Interface

    ''' <summary>
    ''' Same Shadows-based shape as the other groups. Members such as Ciudad, CodigoPostal and
    ''' Provincia repeat names from ClsCamposNotaria, but each interface declares its own.
    ''' </summary>
    <Guid("F41B6FA7-B6F5-47CB-8067-5356C741CC92")>
    Public Interface ClsCamposObjetos
        Inherits ClsCamposTextos
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property Aj() As ClsCampoTextos
        ReadOnly Property Barrio() As ClsCampoTextos
        ReadOnly Property C50() As ClsCampoTextos
        ReadOnly Property Calle() As ClsCampoTextos
        ReadOnly Property Ciudad() As ClsCampoTextos
        ReadOnly Property Clave() As ClsCampoTextos
        ReadOnly Property CodigoExencion() As ClsCampoTextos
        ReadOnly Property CodigoFiscalidad() As ClsCampoTextos
        ReadOnly Property CodigoObjeto() As ClsCampoTextos
        ReadOnly Property CodigoPostal() As ClsCampoTextos
        ReadOnly Property CodTipoInformacionCatastral() As ClsCampoTextos
        ReadOnly Property Descripcion() As ClsCampoTextos
        ReadOnly Property DescripcionObjetosFiscalidad() As ClsCampoTextos
        ReadOnly Property ExencionDescripcion() As ClsCampoTextos
        ReadOnly Property FincaRegistral() As ClsCampoTextos
        ReadOnly Property FolioInscripcion() As ClsCampoTextos
        ReadOnly Property InformacionRegistral() As ClsCampoTextos
        ReadOnly Property Inscripcion() As ClsCampoTextos
        ReadOnly Property Iva() As ClsCampoTextos
        ReadOnly Property Libro() As ClsCampoTextos
        ReadOnly Property NombreObjeto() As ClsCampoTextos
        ReadOnly Property NumeroFijo() As ClsCampoTextos
        ReadOnly Property NumeroFinca() As ClsCampoTextos
        ReadOnly Property Os() As ClsCampoTextos
        ReadOnly Property Plusvalia() As ClsCampoTextos
        ReadOnly Property Precio() As ClsCampoTextos
        ReadOnly Property PrecioSumaObjetosFiscalidad() As ClsCampoTextos
        ReadOnly Property PresentacionFax() As ClsCampoTextos
        ReadOnly Property Provincia() As ClsCampoTextos
        ReadOnly Property ReferenciaCatastral() As ClsCampoTextos
        ReadOnly Property RegimenEspecial() As ClsCampoTextos
        ReadOnly Property Registro() As ClsCampoTextos
        ReadOnly Property Seccion() As ClsCampoTextos
        ReadOnly Property Superficie() As ClsCampoTextos
        ReadOnly Property TelefonoRegistro() As ClsCampoTextos
        ReadOnly Property TipoInformacionCatastral() As ClsCampoTextos
        ReadOnly Property Tomo() As ClsCampoTextos
        ReadOnly Property Tp() As ClsCampoTextos
        ReadOnly Property ValorCatastral() As ClsCampoTextos
        ''' <summary>
        ''' Declared separately from ReferenciaCatastral, so an implementer must supply both
        ''' properties.
        ''' </summary>
        ReadOnly Property ReferenciaCatastralNumero() As ClsCampoTextos
    End Interface

    ''' <summary>
    ''' Same Shadows-based shape as the other groups. CodigoConcepto and NumeroObjetos also appear
    ''' on ClsCamposEscrituras as independent declarations.
    ''' </summary>
    <Guid("ADCCCEF6-E5F4-4D5A-80D8-5B5C9AFA97A5")>
    Public Interface ClsCamposOperaciones
        Inherits ClsCamposTextos
        Shadows Function GetEnumerator() As System.Collections.IEnumerator
        Shadows Property GuardarCambiosInmediatamente() As Boolean

        Shadows ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Shadows ReadOnly Property NumeroCampos() As Int32
        Shadows ReadOnly Property ConstanteAsociada() As String
        ReadOnly Property Autorizadas() As ClsCampoTextos
        ReadOnly Property Base() As ClsCampoTextos
        ReadOnly Property BaseMutualista() As ClsCampoTextos
        ReadOnly Property Cedulas() As ClsCampoTextos
        ReadOnly Property CodigoCategoria() As ClsCampoTextos
        ReadOnly Property CodigoCategoriaCodigoConcepto() As ClsCampoTextos
        ReadOnly Property CodigoConcepto() As ClsCampoTextos
        ReadOnly Property Coefi_copi() As ClsCampoTextos
        ReadOnly Property Coefi_copi_Simple() As ClsCampoTextos
        ReadOnly Property Coefi_folio() As ClsCampoTextos
        ReadOnly Property Coefic() As ClsCampoTextos
        ReadOnly Property Diligencias() As ClsCampoTextos
        ReadOnly Property Fijo() As ClsCampoTextos
        ReadOnly Property Folios_Descontar() As ClsCampoTextos
        ReadOnly Property FormaDePago() As ClsCampoTextos
        ReadOnly Property Grupo() As ClsCampoTextos
        ReadOnly Property Instrument() As ClsCampoTextos
        ReadOnly Property NombreConcepto() As ClsCampoTextos
        ReadOnly Property NombreEscritura() As ClsCampoTextos
        ReadOnly Property Notas() As ClsCampoTextos
        ReadOnly Property NumeroInmuebles() As ClsCampoTextos
        ReadOnly Property NumeroObjetos() As ClsCampoTextos
        ReadOnly Property NumM038() As ClsCampoTextos
        ReadOnly Property Parte() As ClsCampoTextos
        ReadOnly Property RutaModelos() As ClsCampoTextos
        ReadOnly Property Simples() As ClsCampoTextos
        ReadOnly Property Testimonios() As ClsCampoTextos
        ReadOnly Property Tipo_Iva() As ClsCampoTextos
        ReadOnly Property TipoM038() As ClsCampoTextos
        ReadOnly Property TipoMutualidad() As ClsCampoTextos
        ReadOnly Property Tramitente() As ClsCampoTextos
    End Interface

End Namespace

''' <summary>
''' Numeric values do not follow declaration order: No is 0, Si is 1, Personalizado is 2. A variable
''' of this type that was never assigned reads as No, since that is the zero value. Any integer
''' exchanged across COM or stored elsewhere relies on these exact numbers, so renumbering would
''' change what existing values mean.
''' </summary>
<Guid("3754C77E-10FC-49C8-B3CB-FEA42838087A")>
Public Enum EnumActLey10_2010
    Si = 1
    No = 0
    Personalizado = 2
End Enum

''' <summary>
''' None is the zero value, so an unassigned TipoDocImpExp reads as None rather than as any document
''' type.
''' </summary>
<Guid("6B39497F-35D1-4757-8262-280BB7832E12")>
Public Enum TipoDocImpExp
    None = 0
    Escritura = 1
    Expediente = 2
    Poliza = 3
End Enum

''' <summary>
''' One printer profile. Identificador is the only read-only member. Every other setting, including
''' Duplex, Contador and Ascendente, is a String whose encoding the implementer defines and callers
''' must parse.
''' </summary>
<Guid("E90B85AB-D96B-4E3E-9FFA-37F9B0D5D8BF")>
Public Interface ClsImpresora
    ''' <summary>
    ''' Cannot be changed through this contract. ClsImpresoras' default indexer also takes a String
    ''' identification.
    ''' </summary>
    ReadOnly Property Identificador() As String
    Property Contador() As String
    Property Nombre() As String
    Property Bandeja() As String
    Property Ascendente() As String
    Property Orden() As String
    Property Sello() As String
    Property Duplex() As String
    Property Guionar() As String
    Property NombreDoc() As String
    Property NombreOficial() As String
    Property SelloCopiaSimple() As String
    Property SelloDocumento() As String
    Property FolioRegistro() As String
    Property SelloNotaria() As String
    Property SimpleComprimido() As String
    Property SaltoPaginasImpares() As String
    Property MantenerArancel() As String
    Property FirmaDebajoSello() As String
    Property VerNormalFinCopia() As String
    Property PreguntarFolioRegistro() As String
    Property ImprimirIndubitada() As String
End Interface

''' <summary>
''' Exposes a fixed set of named profiles, a string-keyed default indexer and an array view of the
''' same kind of objects. The interface declares no GetEnumerator of its own.
''' </summary>
<Guid("CFC4131F-F48C-4AF3-8843-8FD1CAD1EBC2")>
Public Interface ClsImpresoras
    ReadOnly Property Defecto() As ClsImpresora
    ReadOnly Property Matriz() As ClsImpresora
    ReadOnly Property CopiaAutorizada() As ClsImpresora
    ReadOnly Property CopiaAutorizadaElectronica() As ClsImpresora
    ReadOnly Property CopiaSimple() As ClsImpresora
    ReadOnly Property Peticion() As ClsImpresora
    ReadOnly Property Remision() As ClsImpresora
    ReadOnly Property Etiquetas() As ClsImpresora
    ReadOnly Property Testimonio() As ClsImpresora
    ReadOnly Property Polizas() As ClsImpresora
    ''' <summary>
    ''' Default, so impresoras("x") is shorthand for Impresora("x"). The result for an unrecognised
    ''' identification is not fixed by this contract.
    ''' </summary>
    Default ReadOnly Property Impresora(ByVal strIdentificacion As String) As ClsImpresora
    ''' <summary>
    ''' Returned as an array, so callers can loop with For Each on the result, which the interface
    ''' itself does not support.
    ''' </summary>
    ReadOnly Property Impresoras_ComoArray() As ClsImpresora()
    ''' <summary>
    ''' Typed as String, not Boolean, unlike some flags on other interfaces here, so its accepted
    ''' values come from the implementer.
    ''' </summary>
    Property SolucionarPredeterminada() As String
End Interface

''' <summary>
''' Update-related settings. Dates and times such as FechaActualizarNIU and
''' IntentoActualizar_FechaHora are Strings, so ordering and comparison depend on the stored format,
''' not on Date semantics.
''' </summary>
<Guid("151755D1-EEE3-4D22-8B99-306A98C653A2")>
Public Interface ClsIndiceUnico
    Property FechaActualizarNIU() As String
    ''' <summary>
    ''' One of the few Boolean members on this interface, so it can be tested directly without
    ''' parsing.
    ''' </summary>
    Property IgnorarActualizacionServidor() As Boolean
    Property IntentoActualizar_FechaHora() As String
    Property IntentoActualizar_Version() As String
    ''' <summary>
    ''' Read-only, so callers reach the folder settings through the returned object and cannot
    ''' replace it.
    ''' </summary>
    ReadOnly Property Carpetas() As ClsCarpetasIndiceUnico
    ReadOnly Property PathUtlRegistroNIU() As String
End Interface

''' <summary>
''' Catch-all settings mixing String and Boolean members. Several values come with a separate
''' read-only _Inicializado Boolean that has no setter here, so a caller cannot clear or set that
''' flag through this interface.
''' </summary>
<Guid("D02BEA22-3810-42B6-95EE-D8852DCF96D5")>
Public Interface ClsOtros
    Property Botonesgrandes() As String
    Property Notarios() As String
    Property Etiquetas() As String
    Property TipoLetra() As String
    Property TamañoLetra() As String
    Property Interlineado() As String
    Property EnPuntos() As String
    Property SelloEncabezado() As String
    Property SelloEnFirma() As String
    Property Tabulaciones() As String
    ''' <summary>
    ''' The read-only flag uses the PA_ prefix while the settable value beside it is named
    ''' PartesActas_; they are two distinct members despite the different spelling.
    ''' </summary>
    ReadOnly Property PA_MarcarEnviadoSiAvisos_Inicializado() As Boolean
    Property PartesActas_MarcarComoEnviadoSiAvisos() As Boolean
    Property TipoDireccionCompleto() As Boolean
    ReadOnly Property TipoDireccionCompleto_Inicializado() As Boolean
    Property TipoDireccionSufijoDe() As Boolean
    ReadOnly Property TipoDireccionSufijoDe_Inicializado() As Boolean
    Property ExpedientesFiltroEstadoDefecto() As String
    Property CartaAviso0_OpcTextoRetirada() As Boolean

    ''' <summary>
    ''' Plain String with no format checks in this contract, so any validation of its content falls
    ''' to the implementer or the caller.
    ''' </summary>
    Property urlCodigosPostales() As String
    Property LetraIqzdaCIF_CaracterComprobacionDual() As String
    ReadOnly Property MostrarCasillaParticipesObligadosAlPago_Inicializado() As Boolean
    Property MostrarCasillaParticipesObligadosAlPago() As Boolean

    Property TransmitenteyRegimen() As String
    Property QuitarDomcilioConyugal() As Boolean
    Property QuitarRegimenLegal() As Boolean
    Property OficialPorDefecto() As String
    ''' <summary>
    ''' NumPeticionFax and NumeroPeticionFax, further down, are declared separately, so an
    ''' implementer must provide both and the contract does not tie their values together.
    ''' </summary>
    Property NumPeticionFax() As String
    Property AbrirExpedientesAlIniciar As Boolean
    ''' <summary>
    ''' These four sub-objects are read-only references. Changes go through the returned object's
    ''' own setters, and the reference itself cannot be swapped.
    ''' </summary>
    ReadOnly Property UltimoValorUsado() As ClsUltimoValorUsado
    ReadOnly Property Mensajes() As ClsMensajes
    ReadOnly Property FormatoFecha() As ClsFormatoFecha
    ReadOnly Property FormatoMoneda() As ClsFormatoMoneda
    Property PrimeraLinea() As String
    Property BorrarDocPrepProtocolizar() As String
    Property PonerEnNombreYRepresentacion() As String
    Property LimpiarParrafosYEspaciosAutomatico() As String
    Property GuardarAutoPoder() As String
    Property SelloGrande() As String
    Property SeccionesDiscontinuas() As String
    Property TipoEuro() As String
    ''' <summary>
    ''' Each list is read-only at this level. Entries are changed through ClsListaStrings' own
    ''' indexer and Ultimo property.
    ''' </summary>
    ReadOnly Property ListaCausasComunicacion() As ClsListaStrings
    ReadOnly Property ListaMarcadores() As ClsListaStrings
    ReadOnly Property ListaRegistros() As ClsListaStrings
    Property NumeroPeticionFax() As String
    ''' <summary>
    ''' The three Serie_ values are Strings, so a numeric use such as incrementing
    ''' Serie_UltimoNumero needs parsing and formatting by the caller.
    ''' </summary>
    Property Serie_Serie() As String
    Property Serie_PrimeroSerie() As String
    Property Serie_UltimoNumero() As String
    Property Tabulaciones_Formato() As String
    ''' <summary>
    ''' The only enum-typed setting here. Its default is EnumActLey10_2010.No (0) unless the
    ''' implementation assigns another value.
    ''' </summary>
    Property ActLey10_2010() As EnumActLey10_2010
End Interface

''' <summary>
''' Holds two list-format strings as independent settable members, with no validation in the
''' contract.
''' </summary>
<Guid("AD49DF95-5911-4112-8138-F3B38203DC75")>
Public Interface ClsUltimoValorUsado
    Property CalculadoraFechas_ListaFormato() As String
    Property PedirFecha_ListaFormato() As String
End Interface

''' <summary>
''' Two settable message strings. The contract imposes no length or format rules.
''' </summary>
<Guid("45096CD3-7B23-4BAC-BACD-2F0AFAAA0FBA")>
Public Interface ClsMensajes
    Property AlProtocolo() As String
    Property AlaCopia() As String
End Interface

''' <summary>
''' String list contract. Ultimo, an Int16 indexer and two whole-list views are all declared on one
''' interface.
''' </summary>
<Guid("CE30997C-1B0E-47D6-AA67-66520BBE7897")>
Public Interface ClsListaStrings
    Property Ultimo() As String
    ''' <summary>
    ''' Default with an Int16 index, so list(3) is shorthand for list.Entrada(3). The index must fit
    ''' in -32768..32767, and whether it starts at 0 or 1 is left to the implementation.
    ''' </summary>
    Default Property Entrada(ByVal idx As Int16) As String
    ''' <summary>
    ''' The separator is optional and defaults to ";", so callers that omit it get a semicolon. For
    ''' COM clients the default is carried in the exported parameter metadata.
    ''' </summary>
    ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String
    ''' <summary>
    ''' A read-only property returning String(). Callers wanting to change entries use Entrada
    ''' rather than writing to the array property.
    ''' </summary>
    ReadOnly Property Array() As String()
End Interface

''' <summary>
''' Notary office data. The INE and postal codes are Strings, so leading zeros are kept, which an
''' integer type would drop.
''' </summary>
<Guid("337604ED-CA51-49B9-912B-001908BC3743")>
Public Interface ClsNotaria
    Property Nombre() As String
    Property Direccion() As String
    Property Telefono() As String
    Property Fax() As String
    Property Localidad_Nombre() As String
    Property Localidad_CodigoINE() As String
    Property Localidad_CodigoPostal() As String
    Property Provincia_Nombre() As String
    Property Provincia_CodigoINE() As String
    Property Barrio_Nombre() As String
    Property Barrio_Codigo() As String
    Property Colegio() As String
End Interface

''' <summary>
''' A set of notaries indexed by an Int32 number, with NumeroNotarios giving the count. Nombre is
''' the Default property, so notarios(n) reads or writes the name. The valid index base is left to
''' the implementation.
''' </summary>
<Guid("2A232DD8-BC46-4E23-BD3D-78CE7FF8FF28")>
Public Interface ClsNotarios
    ReadOnly Property NumeroNotarios() As Int32
    Default Property Nombre(ByVal intNumNotario As Int32) As String
    Property NombreCorto(ByVal intNumNotario As Int32) As String
    Property Direccion(ByVal intNumNotario As Int32) As String
    Property Telefono(ByVal intNumNotario As Int32) As String
    Property Fax(ByVal intNumNotario As Int32) As String
    Property Sexo(ByVal intNumNotario As Int32) As String
    ''' <summary>
    ''' The only per-notary member without a setter, so it can be read but not assigned through this
    ''' interface.
    ''' </summary>
    ReadOnly Property RutaSello(ByVal intNumNotario As Int32) As String
End Interface

''' <summary>
''' Update-check contract. The four operations that return Boolean pass their detail out through a
''' ByRef String, so callers declare a variable, pass it in and read it after checking the Boolean.
''' </summary>
<Guid("E9760476-D0FC-4DED-9C9E-B6B623CDA521")>
Public Interface ClsOVC
    Property FechaOvcLorvivex() As String
    ''' <summary>
    ''' Pairs with AsignarRevisionHoy: one reports a check state as a Boolean and the other, a Sub
    ''' with no parameters, records it.
    ''' </summary>
    Function RevisadaHoy() As Boolean
    Sub AsignarRevisionHoy()
    ReadOnly Property CarpetaOVC() As String
    ReadOnly Property PathInstalador() As String
    ''' <summary>
    ''' The ByRef argument receives the version text. Its content when the function returns False is
    ''' not fixed by this contract.
    ''' </summary>
    Function ObtenerVersionInstalada(ByRef strVersionInstalada As String) As Boolean
    Function ObtenerVersionServidor(ByRef strVersionServidor As String) As Boolean
    ''' <summary>
    ''' The ByRef strMensajeError receives any error message, so callers should read it only after a
    ''' False result unless the implementation says otherwise.
    ''' </summary>
    Function InstalarActualizar(ByRef strMensajeError As String) As Boolean
    Function DescargarActualizacion(ByRef strMensajeError As String) As Boolean
End Interface

''' <summary>
''' Every check date here is a String, not a Date, so comparisons and parsing depend on the
''' format the implementation stores. FechaOvcLorvivex also appears on ClsOVC as a separate
''' member.
''' </summary>
<Guid("9BC19D57-84F1-4ABF-B0EE-BC640299BE47")>
Public Interface ClsVerificaciones
    ''' <summary>
    ''' Five separate date strings with no shared accessor, so a caller checking several must read
    ''' and parse each one on its own.
    ''' </summary>
    Property FechaRevisarAutonumericos() As String
    Property FechaRevisarClavesIndices() As String
    Property FechaOvcLorvivex() As String
    Property FechaCopiaSeguridadInis() As String
    Property FechaRegistroActiveX() As String
End Interface

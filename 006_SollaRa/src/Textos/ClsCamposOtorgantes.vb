' Gives .NET and COM callers named, read-only access to the fields of the group tied to C_TIPOOTO.
' Each property fetches one field from the inherited ClsCamposTextos by a fixed string key. Lookup
' by name or id, the field count and enumeration are overridden purely to forward to the base
' class, which lets the base implementation stand behind the ISollaRa.Textos.ClsCamposOtorgantes
' interface. The class keeps no fields of its own, so every value a caller sees is produced by the
' base from the ClsEnlaceLorvivex and ClsIni objects given at construction. It follows the same
' pattern as ClsCamposOperaciones and differs only in its key set and its associated constant.
Imports ISollaRa.Textos
Imports IBelneTro
Namespace Textos
''' <summary>
''' The attribute ties the class to the three Const GUIDs below and makes it visible to COM with a
''' generated class interface and events interface.
''' </summary>
<ComClass(ClsCamposOtorgantes.ClassId, ClsCamposOtorgantes.InterfaceId, ClsCamposOtorgantes.EventsId)>
Public Class ClsCamposOtorgantes
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposOtorgantes
#Region "COM GUIDs"
    ''' <summary>
    ''' These are the fixed COM identities for this class, its interface and its events. Registered
    ''' clients find the class by these values, so they must stay unchanged and distinct from the
    ''' GUIDs of ClsCamposOperaciones and any other COM class in the assembly.
    ''' </summary>
    Public Const ClassId As String = "FBD57B57-B117-4061-8B25-6C3208CD78BA"
    Public Const InterfaceId As String = "3283BBCA-45EB-48DE-98ED-D81A61835B52"
    Public Const EventsId As String = "1EF9B0C4-C0EB-411A-B227-819EA86CB039"
#End Region
    ''' <summary>
    ''' The only constructor requires both objects, so COM activation cannot create this class on
    ''' its own; a managed caller must build it and hand it out. Nothing is stored here beyond what
    ''' the base constructor keeps.
    ''' </summary>
    Sub New(en As ClsEnlaceLorvivex, ini As ClsIni)
        MyBase.New(en, ini)
    End Sub
    ''' <summary>
    ''' A forwarding override whose sole job is the Implements clause. Each accessor below reaches
    ''' the base through this member by virtual dispatch, so anything added here applies to every
    ''' named property as well.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' Id lookup is forwarded unchanged. The Short argument limits ids to -32768 through 32767, and
    ''' the base decides which of those are valid.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' This is the count as the base computes it and is unrelated to the number of named accessors
    ''' in this class. Callers looping by id should rely on it rather than on counting properties.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements ISollaRa.Textos.ClsCamposOtorgantes.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Builds a throwaway ClsConstantesCampos on each read and returns its C_TIPOOTO value. This
    ''' constant and the key list are all that separate this class from its operations counterpart,
    ''' which answers C_TIPOOPE.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposOtorgantes.ConstanteAsociada
        Get
            Dim constantes As New ClsConstantesCampos
            Return constantes.C_TIPOOTO
        End Get
    End Property
    ''' <summary>
    ''' From here on, each property is a thin name-to-key mapping. The literal passed to
    ''' CampoPorNombre is the key and nothing is cached, so every read costs one base lookup and
    ''' repeated reads repeat it.
    ''' </summary>
    Public ReadOnly Property ACuerpoComp() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.ACuerpoComp
        Get
            Return CampoPorNombre("ACuerpoComp")
        End Get
    End Property
    Public ReadOnly Property ADNI() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.ADNI
        Get
            Return CampoPorNombre("ADNI")
        End Get
    End Property
    ''' <summary>
    ''' ADQ repeats the CuerpoComp, DNI and Nombre trio already seen with the A prefix. The same
    ''' trio appears again under T and TRA at the end, always as independent keys.
    ''' </summary>
    Public ReadOnly Property ADQCuerpoComp() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.ADQCuerpoComp
        Get
            Return CampoPorNombre("ADQCuerpoComp")
        End Get
    End Property
    Public ReadOnly Property ADQDNI() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.ADQDNI
        Get
            Return CampoPorNombre("ADQDNI")
        End Get
    End Property
    Public ReadOnly Property ADQNombre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.ADQNombre
        Get
            Return CampoPorNombre("ADQNombre")
        End Get
    End Property
    Public ReadOnly Property ANombre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.ANombre
        Get
            Return CampoPorNombre("ANombre")
        End Get
    End Property
    ''' <summary>
    ''' The Otor-prefixed accessors run in alphabetical order of key. The order has no effect, since
    ''' each getter names its key explicitly, so new accessors can be inserted anywhere.
    ''' </summary>
    Public ReadOnly Property OtorBarrio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorBarrio
        Get
            Return CampoPorNombre("OtorBarrio")
        End Get
    End Property
    Public ReadOnly Property OtorCalle() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorCalle
        Get
            Return CampoPorNombre("OtorCalle")
        End Get
    End Property
    Public ReadOnly Property OtorCapital() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorCapital
        Get
            Return CampoPorNombre("OtorCapital")
        End Get
    End Property
    Public ReadOnly Property OtorClaveEmisor() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorClaveEmisor
        Get
            Return CampoPorNombre("OtorClaveEmisor")
        End Get
    End Property
    ''' <summary>
    ''' In OtorCod_Muni and OtorCod_Prov the underscore belongs to the key itself, unlike most Otor
    ''' keys, which use no separator.
    ''' </summary>
    Public ReadOnly Property OtorCod_Muni() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorCod_Muni
        Get
            Return CampoPorNombre("OtorCod_Muni")
        End Get
    End Property
    Public ReadOnly Property OtorCod_Prov() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorCod_Prov
        Get
            Return CampoPorNombre("OtorCod_Prov")
        End Get
    End Property
    Public ReadOnly Property OtorCodigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorCodigo
        Get
            Return CampoPorNombre("OtorCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorCodigoPais() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorCodigoPais
        Get
            Return CampoPorNombre("OtorCodigoPais")
        End Get
    End Property
    Public ReadOnly Property OtorComparece() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorComparece
        Get
            Return CampoPorNombre("OtorComparece")
        End Get
    End Property
    ''' <summary>
    ''' OtorConyuge starts a block whose keys mirror the Otor identity keys further down with
    ''' Conyuge inserted after Otor. These are Comparece, Dni, DniCompleto, DniResto, DniTipo,
    ''' DniTipoCodigo, Nacion and Nacionalidad.
    ''' </summary>
    Public ReadOnly Property OtorConyuge() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyuge
        Get
            Return CampoPorNombre("OtorConyuge")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeComparece() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeComparece
        Get
            Return CampoPorNombre("OtorConyugeComparece")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDni() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeDni
        Get
            Return CampoPorNombre("OtorConyugeDni")
        End Get
    End Property
    ''' <summary>
    ''' This class does not assemble the complete value from the rest and type parts; each one comes
    ''' from the base under its own key.
    ''' </summary>
    Public ReadOnly Property OtorConyugeDniCompleto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeDniCompleto
        Get
            Return CampoPorNombre("OtorConyugeDniCompleto")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDniResto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeDniResto
        Get
            Return CampoPorNombre("OtorConyugeDniResto")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDniTipo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeDniTipo
        Get
            Return CampoPorNombre("OtorConyugeDniTipo")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDniTipoCodigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeDniTipoCodigo
        Get
            Return CampoPorNombre("OtorConyugeDniTipoCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeNacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeNacion
        Get
            Return CampoPorNombre("OtorConyugeNacion")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeNacionalidad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorConyugeNacionalidad
        Get
            Return CampoPorNombre("OtorConyugeNacionalidad")
        End Get
    End Property
    Public ReadOnly Property OtorDni() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorDni
        Get
            Return CampoPorNombre("OtorDni")
        End Get
    End Property
    Public ReadOnly Property OtorDniCompleto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorDniCompleto
        Get
            Return CampoPorNombre("OtorDniCompleto")
        End Get
    End Property
    Public ReadOnly Property OtorDniRep() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorDniRep
        Get
            Return CampoPorNombre("OtorDniRep")
        End Get
    End Property
    Public ReadOnly Property OtorDniResto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorDniResto
        Get
            Return CampoPorNombre("OtorDniResto")
        End Get
    End Property
    Public ReadOnly Property OtorDniTipo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorDniTipo
        Get
            Return CampoPorNombre("OtorDniTipo")
        End Get
    End Property
    Public ReadOnly Property OtorDniTipoCodigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorDniTipoCodigo
        Get
            Return CampoPorNombre("OtorDniTipoCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorEMail() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorEMail
        Get
            Return CampoPorNombre("OtorEMail")
        End Get
    End Property
    ''' <summary>
    ''' Text and code variants are separate keys here and below: OtorEstado and OtorEstadoCodigo,
    ''' OtorPaisResidencia and OtorPaisResidenciaCodigo, OtorTipoSociedad and
    ''' OtorTipoSociedadCodigo. Reading one neither fetches nor checks the other.
    ''' </summary>
    Public ReadOnly Property OtorEstado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorEstado
        Get
            Return CampoPorNombre("OtorEstado")
        End Get
    End Property
    Public ReadOnly Property OtorEstadoCodigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorEstadoCodigo
        Get
            Return CampoPorNombre("OtorEstadoCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorExento() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorExento
        Get
            Return CampoPorNombre("OtorExento")
        End Get
    End Property
    Public ReadOnly Property OtorFax() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorFax
        Get
            Return CampoPorNombre("OtorFax")
        End Get
    End Property
    Public ReadOnly Property OtorFechaCapitulaciones() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorFechaCapitulaciones
        Get
            Return CampoPorNombre("OtorFechaCapitulaciones")
        End Get
    End Property
    Public ReadOnly Property OtorFechaNacimiento() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorFechaNacimiento
        Get
            Return CampoPorNombre("otorFechaNacimiento")
        End Get
    End Property
    Public ReadOnly Property OtorFolio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorFolio
        Get
            Return CampoPorNombre("OtorFolio")
        End Get
    End Property
    Public ReadOnly Property OtorHoja() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorHoja
        Get
            Return CampoPorNombre("OtorHoja")
        End Get
    End Property
    Public ReadOnly Property OtorIdentificacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorIdentificacion
        Get
            Return CampoPorNombre("OtorIdentificacion")
        End Get
    End Property
    Public ReadOnly Property OtorIdioma() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorIdioma
        Get
            Return CampoPorNombre("OtorIdioma")
        End Get
    End Property
    Public ReadOnly Property OtorIncapacida() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorIncapacida
        Get
            Return CampoPorNombre("OtorIncapacida")
        End Get
    End Property
    Public ReadOnly Property OtorInscripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorInscripcion
        Get
            Return CampoPorNombre("OtorInscripcion")
        End Get
    End Property
    Public ReadOnly Property OtorLibro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorLibro
        Get
            Return CampoPorNombre("OtorLibro")
        End Get
    End Property
    Public ReadOnly Property OtorLugarCapitulaciones() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorLugarCapitulaciones
        Get
            Return CampoPorNombre("OtorLugarCapitulaciones")
        End Get
    End Property
    Public ReadOnly Property OtorLugarNacimiento() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorLugarNacimiento
        Get
            Return CampoPorNombre("OtorLugarNacimiento")
        End Get
    End Property
    Public ReadOnly Property OtorMayor() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorMayor
        Get
            Return CampoPorNombre("OtorMayor")
        End Get
    End Property
    Public ReadOnly Property OtorMunicipio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorMunicipio
        Get
            Return CampoPorNombre("OtorMunicipio")
        End Get
    End Property
    Public ReadOnly Property OtorNacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNacion
        Get
            Return CampoPorNombre("OtorNacion")
        End Get
    End Property
    Public ReadOnly Property OtorNacionalidad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNacionalidad
        Get
            Return CampoPorNombre("OtorNacionalidad")
        End Get
    End Property
    Public ReadOnly Property OtorNombre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNombre
        Get
            Return CampoPorNombre("OtorNombre")
        End Get
    End Property
    ''' <summary>
    ''' OtorNombrePropio, OtorNombreApellidoPrimero and OtorNombreApellidoSegundo are independent
    ''' keys, and this class does not build OtorNombre from them.
    ''' </summary>
    Public ReadOnly Property OtorNombreApellidoPrimero() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNombreApellidoPrimero
        Get
            Return CampoPorNombre("OtorNombreApellidoPrimero")
        End Get
    End Property
    Public ReadOnly Property OtorNombreApellidoSegundo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNombreApellidoSegundo
        Get
            Return CampoPorNombre("OtorNombreApellidoSegundo")
        End Get
    End Property
    Public ReadOnly Property OtorNombrePropio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNombrePropio
        Get
            Return CampoPorNombre("OtorNombrePropio")
        End Get
    End Property
    Public ReadOnly Property OtorNotario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNotario
        Get
            Return CampoPorNombre("OtorNotario")
        End Get
    End Property
    ''' <summary>
    ''' This is looked up as a single key and is not composed here from OtorNumeroOperacion.
    ''' </summary>
    Public ReadOnly Property OtorNumeroOperacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNumeroOperacion
        Get
            Return CampoPorNombre("OtorNumeroOperacion")
        End Get
    End Property
    Public ReadOnly Property OtorNumeroOperacionYOtorgante() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNumeroOperacionYOtorgante
        Get
            Return CampoPorNombre("OtorNumeroOperacionYOtorgante")
        End Get
    End Property
    Public ReadOnly Property OtorNumeroTitulos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNumeroTitulos
        Get
            Return CampoPorNombre("OtorNumeroTitulos")
        End Get
    End Property
    Public ReadOnly Property OtorNumSeccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorNumSeccion
        Get
            Return CampoPorNombre("OtorNumSeccion")
        End Get
    End Property
    Public ReadOnly Property OtorPaisResidencia() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorPaisResidencia
        Get
            Return CampoPorNombre("OtorPaisResidencia")
        End Get
    End Property
    Public ReadOnly Property OtorPaisResidenciaCodigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorPaisResidenciaCodigo
        Get
            Return CampoPorNombre("OtorPaisResidenciaCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorParaisoFiscal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorParaisoFiscal
        Get
            Return CampoPorNombre("OtorParaisoFiscal")
        End Get
    End Property
    Public ReadOnly Property OtorParcial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorParcial
        Get
            Return CampoPorNombre("OtorParcial")
        End Get
    End Property
    ''' <summary>
    ''' OtorParticipacion heads four underscore-suffixed keys: _Importe, _NumeroTitulos,
    ''' _NumTituloFinal and _NumTituloInicial. The suffix spelling must match the base's field
    ''' names, and OtorNumeroTitulos above is a different key from OtorParticipacion_NumeroTitulos.
    ''' </summary>
    Public ReadOnly Property OtorParticipacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorParticipacion
        Get
            Return CampoPorNombre("OtorParticipacion")
        End Get
    End Property
    Public ReadOnly Property OtorParticipacion_Importe() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorParticipacion_Importe
        Get
            Return CampoPorNombre("OtorParticipacion_Importe")
        End Get
    End Property
    Public ReadOnly Property OtorParticipacion_NumeroTitulos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorParticipacion_NumeroTitulos
        Get
            Return CampoPorNombre("OtorParticipacion_NumeroTitulos")
        End Get
    End Property
    Public ReadOnly Property OtorParticipacion_NumTituloFinal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorParticipacion_NumTituloFinal
        Get
            Return CampoPorNombre("OtorParticipacion_NumTituloFinal")
        End Get
    End Property
    ''' <summary>
    ''' NumTituloInicial comes after NumTituloFinal only because of alphabetical order. This class
    ''' makes no range check between the two values.
    ''' </summary>
    Public ReadOnly Property OtorParticipacion_NumTituloInicial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorParticipacion_NumTituloInicial
        Get
            Return CampoPorNombre("OtorParticipacion_NumTituloInicial")
        End Get
    End Property
    Public ReadOnly Property OtorPoder() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorPoder
        Get
            Return CampoPorNombre("OtorPoder")
        End Get
    End Property
    ''' <summary>
    ''' OtorPorcentaje and Part_Porcentaje further down are distinct keys, and neither is derived
    ''' from the other here.
    ''' </summary>
    Public ReadOnly Property OtorPorcentaje() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorPorcentaje
        Get
            Return CampoPorNombre("OtorPorcentaje")
        End Get
    End Property
    Public ReadOnly Property OtorProtocolo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorProtocolo
        Get
            Return CampoPorNombre("OtorProtocolo")
        End Get
    End Property
    Public ReadOnly Property OtorProv() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorProv
        Get
            Return CampoPorNombre("OtorProv")
        End Get
    End Property
    Public ReadOnly Property OtorProvinciaNacimiento() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorProvinciaNacimiento
        Get
            Return CampoPorNombre("OtorProvinciaNacimiento")
        End Get
    End Property
    Public ReadOnly Property OtorRegimenEconomicoMatrimonial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorRegimenEconomicoMatrimonial
        Get
            Return CampoPorNombre("OtorRegimenEconomicoMatrimonial")
        End Get
    End Property
    Public ReadOnly Property OtorRegistro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorRegistro
        Get
            Return CampoPorNombre("OtorRegistro")
        End Get
    End Property
    ''' <summary>
    ''' This key is separate from the Part_RelacionDominio_Codigo and Part_RelacionDominio_Texto
    ''' keys below, and each is fetched on its own.
    ''' </summary>
    Public ReadOnly Property OtorRelaciondeDominio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorRelaciondeDominio
        Get
            Return CampoPorNombre("OtorRelaciondeDominio")
        End Get
    End Property
    Public ReadOnly Property OtorRepresentacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorRepresentacion
        Get
            Return CampoPorNombre("OtorRepresentacion")
        End Get
    End Property
    Public ReadOnly Property OtorSexo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorSexo
        Get
            Return CampoPorNombre("OtorSexo")
        End Get
    End Property
    Public ReadOnly Property OtorTelefono() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorTelefono
        Get
            Return CampoPorNombre("OtorTelefono")
        End Get
    End Property
    Public ReadOnly Property OtorTipoSociedad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorTipoSociedad
        Get
            Return CampoPorNombre("OtorTipoSociedad")
        End Get
    End Property
    Public ReadOnly Property OtorTipoSociedadCodigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorTipoSociedadCodigo
        Get
            Return CampoPorNombre("OtorTipoSociedadCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorTitular() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorTitular
        Get
            Return CampoPorNombre("OtorTitular")
        End Get
    End Property
    Public ReadOnly Property OtorTitularNuevo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorTitularNuevo
        Get
            Return CampoPorNombre("OtorTitularNuevo")
        End Get
    End Property
    Public ReadOnly Property OtorTomoGeneral() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorTomoGeneral
        Get
            Return CampoPorNombre("OtorTomoGeneral")
        End Get
    End Property
    Public ReadOnly Property OtorTomoSeccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorTomoSeccion
        Get
            Return CampoPorNombre("OtorTomoSeccion")
        End Get
    End Property
    Public ReadOnly Property OtorValorNominal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.OtorValorNominal
        Get
            Return CampoPorNombre("OtorValorNominal")
        End Get
    End Property
    ''' <summary>
    ''' The Part_ keys break the Otor prefix convention but still come from the same base collection
    ''' as every other key here. Part_RelacionDominio is split into separate _Codigo and _Texto keys
    ''' rather than one value.
    ''' </summary>
    Public ReadOnly Property Part_Porcentaje() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.Part_Porcentaje
        Get
            Return CampoPorNombre("Part_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property Part_RelacionDominio_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.Part_RelacionDominio_Codigo
        Get
            Return CampoPorNombre("Part_RelacionDominio_Codigo")
        End Get
    End Property
    Public ReadOnly Property Part_RelacionDominio_Texto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.Part_RelacionDominio_Texto
        Get
            Return CampoPorNombre("Part_RelacionDominio_Texto")
        End Get
    End Property
    ''' <summary>
    ''' T and TRA close the list with the same CuerpoComp, DNI and Nombre trio as A and ADQ. Each
    ''' literal is passed as written, so new keys should copy the existing spelling, such as DNI in
    ''' capitals for these prefixes and Dni for the Otor keys.
    ''' </summary>
    Public ReadOnly Property TCuerpoComp() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.TCuerpoComp
        Get
            Return CampoPorNombre("TCuerpoComp")
        End Get
    End Property
    Public ReadOnly Property TDNI() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.TDNI
        Get
            Return CampoPorNombre("TDNI")
        End Get
    End Property
    Public ReadOnly Property TNombre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.TNombre
        Get
            Return CampoPorNombre("TNombre")
        End Get
    End Property
    Public ReadOnly Property TRACuerpoComp() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.TRACuerpoComp
        Get
            Return CampoPorNombre("TRACuerpoComp")
        End Get
    End Property
    Public ReadOnly Property TRADNI() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.TRADNI
        Get
            Return CampoPorNombre("TRADNI")
        End Get
    End Property
    Public ReadOnly Property TRANombre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOtorgantes.TRANombre
        Get
            Return CampoPorNombre("TRANombre")
        End Get
    End Property
    ''' <summary>
    ''' Hands out the base enumerator, so iteration covers whatever fields the base holds, including
    ''' any without a named accessor in this class. COM clients reach the same enumerator through
    ''' the exported GetEnumerator.
    ''' </summary>
    Public Overrides Function GetEnumerator() As IEnumerator Implements ISollaRa.Textos.ClsCamposOtorgantes.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
End Class
End Namespace

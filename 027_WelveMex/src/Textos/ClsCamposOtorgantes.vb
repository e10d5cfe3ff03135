Option Strict On
Option Explicit On
Imports IWelveMex.Textos

Namespace Textos
''' <summary>
''' Field collection of the parties (otorgant.ini): each property is the field of its name in the file.
''' </summary>
<ComClass()> _
Public Class ClsCamposOtorgantes
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposOtorgantes

    ''' <summary>
    ''' Holds no state of its own: both arguments go straight to the base constructor, so every
    ''' field this class exposes comes from the base collection set up with this link object and
    ''' this ini object.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Declared Shadows, not Overrides, so the member can be named in the Implements clause of the
    ''' COM-visible interface. Both accessors forward to the base, so there is a single flag.
    ''' Reading it here or through a base-typed reference returns the same value, and setting it
    ''' here changes what the base sees.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposOtorgantes.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' Overridden only to bind the base lookup to the interface member. Every named property below
    ''' calls CampoPorNombre unqualified, so it dispatches through this override, and through any
    ''' further override in a derived class, before reaching the base. A change here therefore
    ''' affects all of those properties at once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' The Short id is passed through unchanged, with no range check here. What an id outside the
    ''' collection returns is decided entirely by the base.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' The count comes from the base, not from this class. Adding or removing a named property
    ''' below does not change it, and the number of named properties need not equal it.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposOtorgantes.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' A new ClsConstantesCampos is created on every read, and only its C_TIPOOTO member is kept.
    ''' This value is what sets this collection apart from sibling ClsCamposTextos subclasses; the
    ''' loan collection, for example, returns C_TIPOPRE instead.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposOtorgantes.ConstanteAsociada
        Get
            Return (New ClsConstantesCampos).C_TIPOOTO
        End Get
    End Property

#Region "Campos de la Clase"
    ''' <summary>
    ''' Every property in this region returns CampoPorNombre with a string literal identical to the
    ''' property's own name. The literal, not the property name, is the lookup key, so renaming a
    ''' property must leave the string as it is. A mistyped string still compiles and only shows up
    ''' when the lookup runs.
    ''' </summary>
    Public ReadOnly Property ACuerpoComp() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.ACuerpoComp
        Get
            Return CampoPorNombre("ACuerpoComp")
        End Get
    End Property
    ''' <summary>
    ''' The result is not cached. Each read runs a fresh lookup by name, so two reads give whatever
    ''' the base returns for "ADNI" at the time of each call.
    ''' </summary>
    Public ReadOnly Property ADNI() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.ADNI
        Get
            Return CampoPorNombre("ADNI")
        End Get
    End Property
    ''' <summary>
    ''' The ADQ-prefixed keys (CuerpoComp, DNI, Nombre) form a set parallel to the A-prefixed ones
    ''' above. Each is a separate lookup, and nothing here copies or derives one set from the other.
    ''' </summary>
    Public ReadOnly Property ADQCuerpoComp() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.ADQCuerpoComp
        Get
            Return CampoPorNombre("ADQCuerpoComp")
        End Get
    End Property
    Public ReadOnly Property ADQDNI() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.ADQDNI
        Get
            Return CampoPorNombre("ADQDNI")
        End Get
    End Property
    Public ReadOnly Property ADQNombre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.ADQNombre
        Get
            Return CampoPorNombre("ADQNombre")
        End Get
    End Property
    Public ReadOnly Property ANombre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.ANombre
        Get
            Return CampoPorNombre("ANombre")
        End Get
    End Property
    ''' <summary>
    ''' From here on most keys carry the Otor prefix. The prefix is part of the key string, so
    ''' "Barrio" alone would be a different lookup.
    ''' </summary>
    Public ReadOnly Property OtorBarrio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorBarrio
        Get
            Return CampoPorNombre("OtorBarrio")
        End Get
    End Property
    Public ReadOnly Property OtorCalle() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorCalle
        Get
            Return CampoPorNombre("OtorCalle")
        End Get
    End Property
    Public ReadOnly Property OtorCapital() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorCapital
        Get
            Return CampoPorNombre("OtorCapital")
        End Get
    End Property
    Public ReadOnly Property OtorClaveEmisor() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorClaveEmisor
        Get
            Return CampoPorNombre("OtorClaveEmisor")
        End Get
    End Property
    ''' <summary>
    ''' OtorCod_Muni and OtorCod_Prov contain an underscore, unlike the neighbouring Otor keys. The
    ''' literal must keep it exactly as written.
    ''' </summary>
    Public ReadOnly Property OtorCod_Muni() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorCod_Muni
        Get
            Return CampoPorNombre("OtorCod_Muni")
        End Get
    End Property
    Public ReadOnly Property OtorCod_Prov() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorCod_Prov
        Get
            Return CampoPorNombre("OtorCod_Prov")
        End Get
    End Property
    Public ReadOnly Property OtorCodigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorCodigo
        Get
            Return CampoPorNombre("OtorCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorCodigoPais() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorCodigoPais
        Get
            Return CampoPorNombre("OtorCodigoPais")
        End Get
    End Property
    ''' <summary>
    ''' OtorComparece and OtorConyugeComparece are two independent keys. A value stored under one is
    ''' not reflected in the other by this class.
    ''' </summary>
    Public ReadOnly Property OtorComparece() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorComparece
        Get
            Return CampoPorNombre("OtorComparece")
        End Get
    End Property
    Public ReadOnly Property OtorConyuge() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyuge
        Get
            Return CampoPorNombre("OtorConyuge")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeComparece() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeComparece
        Get
            Return CampoPorNombre("OtorConyugeComparece")
        End Get
    End Property
    ''' <summary>
    ''' The five OtorConyugeDni* keys (Dni, DniCompleto, DniResto, DniTipo, DniTipoCodigo) are each
    ''' looked up on their own. None is built here from the others, so keeping them consistent is up
    ''' to whoever writes them.
    ''' </summary>
    Public ReadOnly Property OtorConyugeDni() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeDni
        Get
            Return CampoPorNombre("OtorConyugeDni")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDniCompleto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeDniCompleto
        Get
            Return CampoPorNombre("OtorConyugeDniCompleto")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDniResto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeDniResto
        Get
            Return CampoPorNombre("OtorConyugeDniResto")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDniTipo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeDniTipo
        Get
            Return CampoPorNombre("OtorConyugeDniTipo")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeDniTipoCodigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeDniTipoCodigo
        Get
            Return CampoPorNombre("OtorConyugeDniTipoCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorConyugeNacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeNacion
        Get
            Return CampoPorNombre("OtorConyugeNacion")
        End Get
    End Property
    ''' <summary>
    ''' OtorConyugeNacion and OtorConyugeNacionalidad are separate keys, and so are OtorNacion and
    ''' OtorNacionalidad further down. Each property returns only the field named by its own
    ''' literal.
    ''' </summary>
    Public ReadOnly Property OtorConyugeNacionalidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorConyugeNacionalidad
        Get
            Return CampoPorNombre("OtorConyugeNacionalidad")
        End Get
    End Property
    ''' <summary>
    ''' OtorDni opens the same five-key pattern (Dni, DniCompleto, DniResto, DniTipo, DniTipoCodigo)
    ''' used for the spouse above, plus OtorDniRep. Each is again a plain, independent lookup.
    ''' </summary>
    Public ReadOnly Property OtorDni() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorDni
        Get
            Return CampoPorNombre("OtorDni")
        End Get
    End Property
    Public ReadOnly Property OtorDniCompleto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorDniCompleto
        Get
            Return CampoPorNombre("OtorDniCompleto")
        End Get
    End Property
    Public ReadOnly Property OtorDniRep() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorDniRep
        Get
            Return CampoPorNombre("OtorDniRep")
        End Get
    End Property
    Public ReadOnly Property OtorDniResto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorDniResto
        Get
            Return CampoPorNombre("OtorDniResto")
        End Get
    End Property
    Public ReadOnly Property OtorDniTipo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorDniTipo
        Get
            Return CampoPorNombre("OtorDniTipo")
        End Get
    End Property
    Public ReadOnly Property OtorDniTipoCodigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorDniTipoCodigo
        Get
            Return CampoPorNombre("OtorDniTipoCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorEMail() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorEMail
        Get
            Return CampoPorNombre("OtorEMail")
        End Get
    End Property
    Public ReadOnly Property OtorEstado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorEstado
        Get
            Return CampoPorNombre("OtorEstado")
        End Get
    End Property
    ''' <summary>
    ''' The text and code pairs, such as OtorEstado/OtorEstadoCodigo and
    ''' OtorTipoSociedad/OtorTipoSociedadCodigo, are read separately. Changing one through its
    ''' returned object does nothing to the other here.
    ''' </summary>
    Public ReadOnly Property OtorEstadoCodigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorEstadoCodigo
        Get
            Return CampoPorNombre("OtorEstadoCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorExento() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorExento
        Get
            Return CampoPorNombre("OtorExento")
        End Get
    End Property
    Public ReadOnly Property OtorFax() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorFax
        Get
            Return CampoPorNombre("OtorFax")
        End Get
    End Property
    Public ReadOnly Property OtorFechaCapitulaciones() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorFechaCapitulaciones
        Get
            Return CampoPorNombre("OtorFechaCapitulaciones")
        End Get
    End Property
    Public ReadOnly Property OtorFechaNacimiento() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorFechaNacimiento
        Get
            Return CampoPorNombre("OtorFechaNacimiento")
        End Get
    End Property
    Public ReadOnly Property OtorFolio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorFolio
        Get
            Return CampoPorNombre("OtorFolio")
        End Get
    End Property
    Public ReadOnly Property OtorHoja() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorHoja
        Get
            Return CampoPorNombre("OtorHoja")
        End Get
    End Property
    Public ReadOnly Property OtorIdentificacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorIdentificacion
        Get
            Return CampoPorNombre("OtorIdentificacion")
        End Get
    End Property
    Public ReadOnly Property OtorIdioma() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorIdioma
        Get
            Return CampoPorNombre("OtorIdioma")
        End Get
    End Property
    ''' <summary>
    ''' The key is used verbatim as "OtorIncapacida". Whatever the base stores must use this exact
    ''' spelling for the lookup to find it.
    ''' </summary>
    Public ReadOnly Property OtorIncapacida() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorIncapacida
        Get
            Return CampoPorNombre("OtorIncapacida")
        End Get
    End Property
    Public ReadOnly Property OtorInscripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorInscripcion
        Get
            Return CampoPorNombre("OtorInscripcion")
        End Get
    End Property
    Public ReadOnly Property OtorLibro() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorLibro
        Get
            Return CampoPorNombre("OtorLibro")
        End Get
    End Property
    Public ReadOnly Property OtorLugarCapitulaciones() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorLugarCapitulaciones
        Get
            Return CampoPorNombre("OtorLugarCapitulaciones")
        End Get
    End Property
    Public ReadOnly Property OtorLugarNacimiento() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorLugarNacimiento
        Get
            Return CampoPorNombre("OtorLugarNacimiento")
        End Get
    End Property
    Public ReadOnly Property OtorMayor() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorMayor
        Get
            Return CampoPorNombre("OtorMayor")
        End Get
    End Property
    Public ReadOnly Property OtorMunicipio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorMunicipio
        Get
            Return CampoPorNombre("OtorMunicipio")
        End Get
    End Property
    Public ReadOnly Property OtorNacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNacion
        Get
            Return CampoPorNombre("OtorNacion")
        End Get
    End Property
    Public ReadOnly Property OtorNacionalidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNacionalidad
        Get
            Return CampoPorNombre("OtorNacionalidad")
        End Get
    End Property
    Public ReadOnly Property OtorNombre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNombre
        Get
            Return CampoPorNombre("OtorNombre")
        End Get
    End Property
    ''' <summary>
    ''' The three name-part keys (ApellidoPrimero, ApellidoSegundo, NombrePropio) are not combined
    ''' into OtorNombre by this class. OtorNombre is its own lookup.
    ''' </summary>
    Public ReadOnly Property OtorNombreApellidoPrimero() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNombreApellidoPrimero
        Get
            Return CampoPorNombre("OtorNombreApellidoPrimero")
        End Get
    End Property
    Public ReadOnly Property OtorNombreApellidoSegundo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNombreApellidoSegundo
        Get
            Return CampoPorNombre("OtorNombreApellidoSegundo")
        End Get
    End Property
    Public ReadOnly Property OtorNombrePropio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNombrePropio
        Get
            Return CampoPorNombre("OtorNombrePropio")
        End Get
    End Property
    Public ReadOnly Property OtorNotario() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNotario
        Get
            Return CampoPorNombre("OtorNotario")
        End Get
    End Property
    Public ReadOnly Property OtorNumeroOperacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNumeroOperacion
        Get
            Return CampoPorNombre("OtorNumeroOperacion")
        End Get
    End Property
    ''' <summary>
    ''' This key is looked up directly. It is not composed here from OtorNumeroOperacion plus
    ''' another field.
    ''' </summary>
    Public ReadOnly Property OtorNumeroOperacionYOtorgante() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNumeroOperacionYOtorgante
        Get
            Return CampoPorNombre("OtorNumeroOperacionYOtorgante")
        End Get
    End Property
    Public ReadOnly Property OtorNumeroTitulos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNumeroTitulos
        Get
            Return CampoPorNombre("OtorNumeroTitulos")
        End Get
    End Property
    Public ReadOnly Property OtorNumSeccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorNumSeccion
        Get
            Return CampoPorNombre("OtorNumSeccion")
        End Get
    End Property
    Public ReadOnly Property OtorPaisResidencia() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorPaisResidencia
        Get
            Return CampoPorNombre("OtorPaisResidencia")
        End Get
    End Property
    Public ReadOnly Property OtorPaisResidenciaCodigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorPaisResidenciaCodigo
        Get
            Return CampoPorNombre("OtorPaisResidenciaCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorParaisoFiscal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorParaisoFiscal
        Get
            Return CampoPorNombre("OtorParaisoFiscal")
        End Get
    End Property
    Public ReadOnly Property OtorParcial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorParcial
        Get
            Return CampoPorNombre("OtorParcial")
        End Get
    End Property
    Public ReadOnly Property OtorParticipacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorParticipacion
        Get
            Return CampoPorNombre("OtorParticipacion")
        End Get
    End Property
    ''' <summary>
    ''' The OtorParticipacion_* keys share the prefix "OtorParticipacion" with an underscore
    ''' separator. OtorParticipacion alone, above, is a different key, as is OtorNumeroTitulos
    ''' compared with OtorParticipacion_NumeroTitulos.
    ''' </summary>
    Public ReadOnly Property OtorParticipacion_Importe() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorParticipacion_Importe
        Get
            Return CampoPorNombre("OtorParticipacion_Importe")
        End Get
    End Property
    Public ReadOnly Property OtorParticipacion_NumeroTitulos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorParticipacion_NumeroTitulos
        Get
            Return CampoPorNombre("OtorParticipacion_NumeroTitulos")
        End Get
    End Property
    Public ReadOnly Property OtorParticipacion_NumTituloFinal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorParticipacion_NumTituloFinal
        Get
            Return CampoPorNombre("OtorParticipacion_NumTituloFinal")
        End Get
    End Property
    Public ReadOnly Property OtorParticipacion_NumTituloInicial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorParticipacion_NumTituloInicial
        Get
            Return CampoPorNombre("OtorParticipacion_NumTituloInicial")
        End Get
    End Property
    Public ReadOnly Property OtorPoder() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorPoder
        Get
            Return CampoPorNombre("OtorPoder")
        End Get
    End Property
    ''' <summary>
    ''' OtorPorcentaje and Part_Porcentaje further down are distinct keys. Neither property reads or
    ''' adjusts the other.
    ''' </summary>
    Public ReadOnly Property OtorPorcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorPorcentaje
        Get
            Return CampoPorNombre("OtorPorcentaje")
        End Get
    End Property
    Public ReadOnly Property OtorProtocolo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorProtocolo
        Get
            Return CampoPorNombre("OtorProtocolo")
        End Get
    End Property
    Public ReadOnly Property OtorProv() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorProv
        Get
            Return CampoPorNombre("OtorProv")
        End Get
    End Property
    Public ReadOnly Property OtorProvinciaNacimiento() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorProvinciaNacimiento
        Get
            Return CampoPorNombre("OtorProvinciaNacimiento")
        End Get
    End Property
    Public ReadOnly Property OtorRegimenEconomicoMatrimonial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorRegimenEconomicoMatrimonial
        Get
            Return CampoPorNombre("OtorRegimenEconomicoMatrimonial")
        End Get
    End Property
    Public ReadOnly Property OtorRegistro() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorRegistro
        Get
            Return CampoPorNombre("OtorRegistro")
        End Get
    End Property
    Public ReadOnly Property OtorRelaciondeDominio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorRelaciondeDominio
        Get
            Return CampoPorNombre("OtorRelaciondeDominio")
        End Get
    End Property
    Public ReadOnly Property OtorRepresentacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorRepresentacion
        Get
            Return CampoPorNombre("OtorRepresentacion")
        End Get
    End Property
    Public ReadOnly Property OtorSexo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorSexo
        Get
            Return CampoPorNombre("OtorSexo")
        End Get
    End Property
    Public ReadOnly Property OtorTelefono() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorTelefono
        Get
            Return CampoPorNombre("OtorTelefono")
        End Get
    End Property
    Public ReadOnly Property OtorTipoSociedad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorTipoSociedad
        Get
            Return CampoPorNombre("OtorTipoSociedad")
        End Get
    End Property
    Public ReadOnly Property OtorTipoSociedadCodigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorTipoSociedadCodigo
        Get
            Return CampoPorNombre("OtorTipoSociedadCodigo")
        End Get
    End Property
    Public ReadOnly Property OtorTitular() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorTitular
        Get
            Return CampoPorNombre("OtorTitular")
        End Get
    End Property
    Public ReadOnly Property OtorTitularNuevo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorTitularNuevo
        Get
            Return CampoPorNombre("OtorTitularNuevo")
        End Get
    End Property
    Public ReadOnly Property OtorTomoGeneral() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorTomoGeneral
        Get
            Return CampoPorNombre("OtorTomoGeneral")
        End Get
    End Property
    Public ReadOnly Property OtorTomoSeccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorTomoSeccion
        Get
            Return CampoPorNombre("OtorTomoSeccion")
        End Get
    End Property
    Public ReadOnly Property OtorValorNominal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.OtorValorNominal
        Get
            Return CampoPorNombre("OtorValorNominal")
        End Get
    End Property
    ''' <summary>
    ''' The Part_-prefixed keys break the Otor naming pattern. Like all the others, they are plain
    ''' string lookups and must match the base's field names exactly.
    ''' </summary>
    Public ReadOnly Property Part_Porcentaje() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.Part_Porcentaje
        Get
            Return CampoPorNombre("Part_Porcentaje")
        End Get
    End Property
    Public ReadOnly Property Part_RelacionDominio_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.Part_RelacionDominio_Codigo
        Get
            Return CampoPorNombre("Part_RelacionDominio_Codigo")
        End Get
    End Property
    Public ReadOnly Property Part_RelacionDominio_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.Part_RelacionDominio_Texto
        Get
            Return CampoPorNombre("Part_RelacionDominio_Texto")
        End Get
    End Property
    ''' <summary>
    ''' The T- and TRA-prefixed keys repeat the CuerpoComp, DNI and Nombre triple seen for the A and
    ''' ADQ prefixes. That gives four parallel sets of three independent lookups in this region.
    ''' </summary>
    Public ReadOnly Property TCuerpoComp() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.TCuerpoComp
        Get
            Return CampoPorNombre("TCuerpoComp")
        End Get
    End Property
    Public ReadOnly Property TDNI() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.TDNI
        Get
            Return CampoPorNombre("TDNI")
        End Get
    End Property
    Public ReadOnly Property TNombre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.TNombre
        Get
            Return CampoPorNombre("TNombre")
        End Get
    End Property
    Public ReadOnly Property TRACuerpoComp() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.TRACuerpoComp
        Get
            Return CampoPorNombre("TRACuerpoComp")
        End Get
    End Property
    Public ReadOnly Property TRADNI() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.TRADNI
        Get
            Return CampoPorNombre("TRADNI")
        End Get
    End Property
    Public ReadOnly Property TRANombre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOtorgantes.TRANombre
        Get
            Return CampoPorNombre("TRANombre")
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Shadows so it can implement the interface member. It returns the base enumerator unchanged,
    ''' so a For Each over this object yields whatever the base holds, not the named properties
    ''' above.
    ''' </summary>
    Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposOtorgantes.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

End Class
End Namespace

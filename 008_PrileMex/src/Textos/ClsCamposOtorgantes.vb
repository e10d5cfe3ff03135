Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposOtorgantes: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("CF55AF2A-1130-49AD-9DC2-FE30E2B4ACAA", "8B2F73DA-AF82-4882-AD6A-7FE3CBEE39A5", "7DD18DE0-6E30-4E95-BCD6-69AC0AB8C10C")> _
Public Class ClsCamposOtorgantes
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposOtorgantes

    ''' <summary>
    ''' This property is mapped to both the generic and the ICamposOtorgantes member. Either path
    ''' reaches the single flag held by the base.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposOtorgantes.GuardarCambiosInmediatamente
        Get
            ' The getter forwards to the base, and this class keeps no copy.
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            ' The new value is handed to the base unchanged.
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Every named property below calls Me.CampoPorNombre, so they dispatch through this override
    ''' and on to the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposOtorgantes.CampoPorNombre
        Get
            ' The name is forwarded with no trimming or case change. The base decides what a
            ' missing name yields.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The Short id is forwarded unchanged. None of the named properties uses id lookup.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposOtorgantes.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the base and is independent of the many named properties here.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposOtorgantes.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Returning C_TIPOOTO marks this collection apart from its siblings, which return C_TIPOGES,
    ''' C_TIPOLEG and C_TIPOOPE.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposOtorgantes.ConstanteAsociada
        Get
            ' A new ClsConstantesCampos is created on every read.
            Return New ClsConstantesCampos().C_TIPOOTO
        End Get
    End Property

    ''' <summary>
    ''' This is mapped only to ICamposOtorgantes.GetEnumerator and hides the base method by
    ''' signature.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposOtorgantes.GetEnumerator
        ' The base enumerator is returned, so the items and their order are whatever the base
        ' yields.
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' The A-prefixed keys here are separate from the ADQ-prefixed ones below.
    ''' </summary>
    ReadOnly Property ACuerpoComp() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.ACuerpoComp
        Get
            Return Me.CampoPorNombre("ACuerpoComp")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from ADQDNI and TDNI. Each is its own lookup.
    ''' </summary>
    ReadOnly Property ADNI() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.ADNI
        Get
            Return Me.CampoPorNombre("ADNI")
        End Get
    End Property

    ''' <summary>
    ''' The ADQ-prefixed key is looked up independently of ACuerpoComp.
    ''' </summary>
    ReadOnly Property ADQCuerpoComp() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.ADQCuerpoComp
        Get
            Return Me.CampoPorNombre("ADQCuerpoComp")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from ADNI above despite the shared suffix.
    ''' </summary>
    ReadOnly Property ADQDNI() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.ADQDNI
        Get
            Return Me.CampoPorNombre("ADQDNI")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from ANombre and from OtorNombre.
    ''' </summary>
    ReadOnly Property ADQNombre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.ADQNombre
        Get
            Return Me.CampoPorNombre("ADQNombre")
        End Get
    End Property

    ''' <summary>
    ''' Each read repeats the name search. Nothing is cached.
    ''' </summary>
    ReadOnly Property ANombre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.ANombre
        Get
            Return Me.CampoPorNombre("ANombre")
        End Get
    End Property

    ''' <summary>
    ''' The Otor-prefixed keys are matched by their full names, not by prefix.
    ''' </summary>
    ReadOnly Property OtorBarrio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorBarrio
        Get
            Return Me.CampoPorNombre("OtorBarrio")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field object. No address is assembled here.
    ''' </summary>
    ReadOnly Property OtorCalle() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorCalle
        Get
            Return Me.CampoPorNombre("OtorCalle")
        End Get
    End Property

    ''' <summary>
    ''' This is looked up on its own and does not depend on OtorTipoSociedad.
    ''' </summary>
    ReadOnly Property OtorCapital() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorCapital
        Get
            Return Me.CampoPorNombre("OtorCapital")
        End Get
    End Property

    ''' <summary>
    ''' The literal is passed exactly as written.
    ''' </summary>
    ReadOnly Property OtorClaveEmisor() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorClaveEmisor
        Get
            Return Me.CampoPorNombre("OtorClaveEmisor")
        End Get
    End Property

    ''' <summary>
    ''' The underscore is part of the key.
    ''' </summary>
    ReadOnly Property OtorCod_Muni() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorCod_Muni
        Get
            Return Me.CampoPorNombre("OtorCod_Muni")
        End Get
    End Property

    ''' <summary>
    ''' This is a separate underscore key from OtorCod_Muni and from OtorProv.
    ''' </summary>
    ReadOnly Property OtorCod_Prov() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorCod_Prov
        Get
            Return Me.CampoPorNombre("OtorCod_Prov")
        End Get
    End Property

    ''' <summary>
    ''' This key is not a prefix lookup, so it does not reach OtorCodigoPais.
    ''' </summary>
    ReadOnly Property OtorCodigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorCodigo
        Get
            Return Me.CampoPorNombre("OtorCodigo")
        End Get
    End Property

    ''' <summary>
    ''' This is independent of OtorPaisResidenciaCodigo further down.
    ''' </summary>
    ReadOnly Property OtorCodigoPais() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorCodigoPais
        Get
            Return Me.CampoPorNombre("OtorCodigoPais")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorConyugeComparece.
    ''' </summary>
    ReadOnly Property OtorComparece() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorComparece
        Get
            Return Me.CampoPorNombre("OtorComparece")
        End Get
    End Property

    ''' <summary>
    ''' OtorConyuge is also the start of the next eleven keys, but lookup uses this exact name.
    ''' </summary>
    ReadOnly Property OtorConyuge() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyuge
        Get
            Return Me.CampoPorNombre("OtorConyuge")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from OtorComparece. Both are read independently.
    ''' </summary>
    ReadOnly Property OtorConyugeComparece() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeComparece
        Get
            Return Me.CampoPorNombre("OtorConyugeComparece")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from the Completo, Resto and Tipo variants that follow.
    ''' </summary>
    ReadOnly Property OtorConyugeDni() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeDni
        Get
            Return Me.CampoPorNombre("OtorConyugeDni")
        End Get
    End Property

    ''' <summary>
    ''' This is its own field and is not composed here from OtorConyugeDni and OtorConyugeDniResto.
    ''' </summary>
    ReadOnly Property OtorConyugeDniCompleto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeDniCompleto
        Get
            Return Me.CampoPorNombre("OtorConyugeDniCompleto")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup. No string splitting happens in this class.
    ''' </summary>
    ReadOnly Property OtorConyugeDniResto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeDniResto
        Get
            Return Me.CampoPorNombre("OtorConyugeDniResto")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorConyugeDniTipoCodigo.
    ''' </summary>
    ReadOnly Property OtorConyugeDniTipo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeDniTipo
        Get
            Return Me.CampoPorNombre("OtorConyugeDniTipo")
        End Get
    End Property

    ''' <summary>
    ''' This is fetched separately from OtorConyugeDniTipo, and this class does not map one to the
    ''' other.
    ''' </summary>
    ReadOnly Property OtorConyugeDniTipoCodigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeDniTipoCodigo
        Get
            Return Me.CampoPorNombre("OtorConyugeDniTipoCodigo")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from OtorConyugeNacionalidad.
    ''' </summary>
    ReadOnly Property OtorConyugeNacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeNacion
        Get
            Return Me.CampoPorNombre("OtorConyugeNacion")
        End Get
    End Property

    ''' <summary>
    ''' This is a separate lookup from OtorConyugeNacion.
    ''' </summary>
    ReadOnly Property OtorConyugeNacionalidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorConyugeNacionalidad
        Get
            Return Me.CampoPorNombre("OtorConyugeNacionalidad")
        End Get
    End Property

    ''' <summary>
    ''' The holder's document keys mirror the spouse's keys but are different names.
    ''' </summary>
    ReadOnly Property OtorDni() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorDni
        Get
            Return Me.CampoPorNombre("OtorDni")
        End Get
    End Property

    ''' <summary>
    ''' This is a stored field, not built here from OtorDni and OtorDniResto.
    ''' </summary>
    ReadOnly Property OtorDniCompleto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorDniCompleto
        Get
            Return Me.CampoPorNombre("OtorDniCompleto")
        End Get
    End Property

    ''' <summary>
    ''' The key "OtorDniRep" is distinct from every other Dni key.
    ''' </summary>
    ReadOnly Property OtorDniRep() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorDniRep
        Get
            Return Me.CampoPorNombre("OtorDniRep")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup. This class does not split any value.
    ''' </summary>
    ReadOnly Property OtorDniResto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorDniResto
        Get
            Return Me.CampoPorNombre("OtorDniResto")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorDniTipoCodigo.
    ''' </summary>
    ReadOnly Property OtorDniTipo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorDniTipo
        Get
            Return Me.CampoPorNombre("OtorDniTipo")
        End Get
    End Property

    ''' <summary>
    ''' This is not derived from OtorDniTipo in this class.
    ''' </summary>
    ReadOnly Property OtorDniTipoCodigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorDniTipoCodigo
        Get
            Return Me.CampoPorNombre("OtorDniTipoCodigo")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field object. No format check is done here.
    ''' </summary>
    ReadOnly Property OtorEMail() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorEMail
        Get
            Return Me.CampoPorNombre("OtorEMail")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorEstadoCodigo.
    ''' </summary>
    ReadOnly Property OtorEstado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorEstado
        Get
            Return Me.CampoPorNombre("OtorEstado")
        End Get
    End Property

    ''' <summary>
    ''' This is looked up independently of OtorEstado, and no code-to-text mapping happens here.
    ''' </summary>
    ReadOnly Property OtorEstadoCodigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorEstadoCodigo
        Get
            Return Me.CampoPorNombre("OtorEstadoCodigo")
        End Get
    End Property

    ''' <summary>
    ''' Each access repeats the name search.
    ''' </summary>
    ReadOnly Property OtorExento() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorExento
        Get
            Return Me.CampoPorNombre("OtorExento")
        End Get
    End Property

    ''' <summary>
    ''' The literal is passed exactly as written.
    ''' </summary>
    ReadOnly Property OtorFax() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorFax
        Get
            Return Me.CampoPorNombre("OtorFax")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorLugarCapitulaciones, and no date handling happens here.
    ''' </summary>
    ReadOnly Property OtorFechaCapitulaciones() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorFechaCapitulaciones
        Get
            Return Me.CampoPorNombre("OtorFechaCapitulaciones")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field object, not a parsed date.
    ''' </summary>
    ReadOnly Property OtorFechaNacimiento() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorFechaNacimiento
        Get
            Return Me.CampoPorNombre("OtorFechaNacimiento")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorHoja and OtorLibro.
    ''' </summary>
    ReadOnly Property OtorFolio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorFolio
        Get
            Return Me.CampoPorNombre("OtorFolio")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup.
    ''' </summary>
    ReadOnly Property OtorHoja() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorHoja
        Get
            Return Me.CampoPorNombre("OtorHoja")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from the various Dni keys. This class does not relate them.
    ''' </summary>
    ReadOnly Property OtorIdentificacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorIdentificacion
        Get
            Return Me.CampoPorNombre("OtorIdentificacion")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from Idioma in ClsCamposEscrituras.
    ''' </summary>
    ReadOnly Property OtorIdioma() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorIdioma
        Get
            Return Me.CampoPorNombre("OtorIdioma")
        End Get
    End Property

    ''' <summary>
    ''' The key is sent exactly as it stands.
    ''' </summary>
    ReadOnly Property OtorIncapacida() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorIncapacida
        Get
            Return Me.CampoPorNombre("OtorIncapacida")
        End Get
    End Property

    ''' <summary>
    ''' This is fetched on its own like every Otor key.
    ''' </summary>
    ReadOnly Property OtorInscripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorInscripcion
        Get
            Return Me.CampoPorNombre("OtorInscripcion")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorFolio and OtorTomoGeneral.
    ''' </summary>
    ReadOnly Property OtorLibro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorLibro
        Get
            Return Me.CampoPorNombre("OtorLibro")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup from OtorFechaCapitulaciones.
    ''' </summary>
    ReadOnly Property OtorLugarCapitulaciones() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorLugarCapitulaciones
        Get
            Return Me.CampoPorNombre("OtorLugarCapitulaciones")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorProvinciaNacimiento.
    ''' </summary>
    ReadOnly Property OtorLugarNacimiento() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorLugarNacimiento
        Get
            Return Me.CampoPorNombre("OtorLugarNacimiento")
        End Get
    End Property

    ''' <summary>
    ''' The whole ICampoTextos is returned for the caller to use.
    ''' </summary>
    ReadOnly Property OtorMayor() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorMayor
        Get
            Return Me.CampoPorNombre("OtorMayor")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorCod_Muni. The two are not linked here.
    ''' </summary>
    ReadOnly Property OtorMunicipio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorMunicipio
        Get
            Return Me.CampoPorNombre("OtorMunicipio")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from OtorNacionalidad and from the spouse's OtorConyugeNacion.
    ''' </summary>
    ReadOnly Property OtorNacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNacion
        Get
            Return Me.CampoPorNombre("OtorNacion")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup from OtorNacion.
    ''' </summary>
    ReadOnly Property OtorNacionalidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNacionalidad
        Get
            Return Me.CampoPorNombre("OtorNacionalidad")
        End Get
    End Property

    ''' <summary>
    ''' This is a separate field, not assembled here from OtorNombrePropio and the two surname keys.
    ''' </summary>
    ReadOnly Property OtorNombre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNombre
        Get
            Return Me.CampoPorNombre("OtorNombre")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorNombreApellidoSegundo.
    ''' </summary>
    ReadOnly Property OtorNombreApellidoPrimero() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNombreApellidoPrimero
        Get
            Return Me.CampoPorNombre("OtorNombreApellidoPrimero")
        End Get
    End Property

    ''' <summary>
    ''' This is looked up on its own.
    ''' </summary>
    ReadOnly Property OtorNombreApellidoSegundo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNombreApellidoSegundo
        Get
            Return Me.CampoPorNombre("OtorNombreApellidoSegundo")
        End Get
    End Property

    ''' <summary>
    ''' Each read repeats the search through CampoPorNombre.
    ''' </summary>
    ReadOnly Property OtorNombrePropio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNombrePropio
        Get
            Return Me.CampoPorNombre("OtorNombrePropio")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorProtocolo, and nothing here relates the two.
    ''' </summary>
    ReadOnly Property OtorNotario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNotario
        Get
            Return Me.CampoPorNombre("OtorNotario")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorNumeroOperacionYOtorgante.
    ''' </summary>
    ReadOnly Property OtorNumeroOperacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNumeroOperacion
        Get
            Return Me.CampoPorNombre("OtorNumeroOperacion")
        End Get
    End Property

    ''' <summary>
    ''' This is its own field and is not composed from OtorNumeroOperacion in this class.
    ''' </summary>
    ReadOnly Property OtorNumeroOperacionYOtorgante() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNumeroOperacionYOtorgante
        Get
            Return Me.CampoPorNombre("OtorNumeroOperacionYOtorgante")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from OtorParticipacion_NumeroTitulos below.
    ''' </summary>
    ReadOnly Property OtorNumeroTitulos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNumeroTitulos
        Get
            Return Me.CampoPorNombre("OtorNumeroTitulos")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from OtorTomoSeccion.
    ''' </summary>
    ReadOnly Property OtorNumSeccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorNumSeccion
        Get
            Return Me.CampoPorNombre("OtorNumSeccion")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorPaisResidenciaCodigo.
    ''' </summary>
    ReadOnly Property OtorPaisResidencia() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorPaisResidencia
        Get
            Return Me.CampoPorNombre("OtorPaisResidencia")
        End Get
    End Property

    ''' <summary>
    ''' This is not mapped here from OtorPaisResidencia, and each is fetched separately.
    ''' </summary>
    ReadOnly Property OtorPaisResidenciaCodigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorPaisResidenciaCodigo
        Get
            Return Me.CampoPorNombre("OtorPaisResidenciaCodigo")
        End Get
    End Property

    ''' <summary>
    ''' The literal is passed exactly as written.
    ''' </summary>
    ReadOnly Property OtorParaisoFiscal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorParaisoFiscal
        Get
            Return Me.CampoPorNombre("OtorParaisoFiscal")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup from OtorParticipacion.
    ''' </summary>
    ReadOnly Property OtorParcial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorParcial
        Get
            Return Me.CampoPorNombre("OtorParcial")
        End Get
    End Property

    ''' <summary>
    ''' OtorParticipacion is also the start of the four underscore keys that follow, but lookup uses
    ''' this exact name.
    ''' </summary>
    ReadOnly Property OtorParticipacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorParticipacion
        Get
            Return Me.CampoPorNombre("OtorParticipacion")
        End Get
    End Property

    ''' <summary>
    ''' The underscore key is sent literally.
    ''' </summary>
    ReadOnly Property OtorParticipacion_Importe() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorParticipacion_Importe
        Get
            Return Me.CampoPorNombre("OtorParticipacion_Importe")
        End Get
    End Property

    ''' <summary>
    ''' This is distinct from OtorNumeroTitulos above.
    ''' </summary>
    ReadOnly Property OtorParticipacion_NumeroTitulos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorParticipacion_NumeroTitulos
        Get
            Return Me.CampoPorNombre("OtorParticipacion_NumeroTitulos")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from NumTituloInicial. This class checks no range between the two.
    ''' </summary>
    ReadOnly Property OtorParticipacion_NumTituloFinal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorParticipacion_NumTituloFinal
        Get
            Return Me.CampoPorNombre("OtorParticipacion_NumTituloFinal")
        End Get
    End Property

    ''' <summary>
    ''' This is read on its own. No ordering against the final number is enforced here.
    ''' </summary>
    ReadOnly Property OtorParticipacion_NumTituloInicial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorParticipacion_NumTituloInicial
        Get
            Return Me.CampoPorNombre("OtorParticipacion_NumTituloInicial")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorRepresentacion.
    ''' </summary>
    ReadOnly Property OtorPoder() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorPoder
        Get
            Return Me.CampoPorNombre("OtorPoder")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from Part_Porcentaje below. Both are independent lookups.
    ''' </summary>
    ReadOnly Property OtorPorcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorPorcentaje
        Get
            Return Me.CampoPorNombre("OtorPorcentaje")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from OtorNotario.
    ''' </summary>
    ReadOnly Property OtorProtocolo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorProtocolo
        Get
            Return Me.CampoPorNombre("OtorProtocolo")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorCod_Prov and OtorProvinciaNacimiento.
    ''' </summary>
    ReadOnly Property OtorProv() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorProv
        Get
            Return Me.CampoPorNombre("OtorProv")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup from OtorLugarNacimiento.
    ''' </summary>
    ReadOnly Property OtorProvinciaNacimiento() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorProvinciaNacimiento
        Get
            Return Me.CampoPorNombre("OtorProvinciaNacimiento")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field object. No rule on the value is applied here.
    ''' </summary>
    ReadOnly Property OtorRegimenEconomicoMatrimonial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorRegimenEconomicoMatrimonial
        Get
            Return Me.CampoPorNombre("OtorRegimenEconomicoMatrimonial")
        End Get
    End Property

    ''' <summary>
    ''' The literal is passed exactly as written.
    ''' </summary>
    ReadOnly Property OtorRegistro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorRegistro
        Get
            Return Me.CampoPorNombre("OtorRegistro")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from Part_RelacionDominio_Texto and Part_RelacionDominio_Codigo.
    ''' </summary>
    ReadOnly Property OtorRelaciondeDominio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorRelaciondeDominio
        Get
            Return Me.CampoPorNombre("OtorRelaciondeDominio")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from OtorPoder and OtorDniRep.
    ''' </summary>
    ReadOnly Property OtorRepresentacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorRepresentacion
        Get
            Return Me.CampoPorNombre("OtorRepresentacion")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from SexoOtorgantes in ClsCamposEscrituras, which belongs to another
    ''' collection.
    ''' </summary>
    ReadOnly Property OtorSexo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorSexo
        Get
            Return Me.CampoPorNombre("OtorSexo")
        End Get
    End Property

    ''' <summary>
    ''' Each read repeats the name search.
    ''' </summary>
    ReadOnly Property OtorTelefono() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorTelefono
        Get
            Return Me.CampoPorNombre("OtorTelefono")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from OtorTipoSociedadCodigo.
    ''' </summary>
    ReadOnly Property OtorTipoSociedad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorTipoSociedad
        Get
            Return Me.CampoPorNombre("OtorTipoSociedad")
        End Get
    End Property

    ''' <summary>
    ''' This is not derived here from OtorTipoSociedad.
    ''' </summary>
    ReadOnly Property OtorTipoSociedadCodigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorTipoSociedadCodigo
        Get
            Return Me.CampoPorNombre("OtorTipoSociedadCodigo")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from OtorTitularNuevo.
    ''' </summary>
    ReadOnly Property OtorTitular() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorTitular
        Get
            Return Me.CampoPorNombre("OtorTitular")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup from OtorTitular.
    ''' </summary>
    ReadOnly Property OtorTitularNuevo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorTitularNuevo
        Get
            Return Me.CampoPorNombre("OtorTitularNuevo")
        End Get
    End Property

    ''' <summary>
    ''' This is separate from OtorTomoSeccion.
    ''' </summary>
    ReadOnly Property OtorTomoGeneral() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorTomoGeneral
        Get
            Return Me.CampoPorNombre("OtorTomoGeneral")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent key from OtorNumSeccion.
    ''' </summary>
    ReadOnly Property OtorTomoSeccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorTomoSeccion
        Get
            Return Me.CampoPorNombre("OtorTomoSeccion")
        End Get
    End Property

    ''' <summary>
    ''' This returns the field object. No arithmetic is done in this class.
    ''' </summary>
    ReadOnly Property OtorValorNominal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.OtorValorNominal
        Get
            Return Me.CampoPorNombre("OtorValorNominal")
        End Get
    End Property

    ''' <summary>
    ''' The Part_ keys lack the Otor prefix and are passed with their underscores intact.
    ''' </summary>
    ReadOnly Property Part_Porcentaje() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.Part_Porcentaje
        Get
            Return Me.CampoPorNombre("Part_Porcentaje")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from Part_RelacionDominio_Texto, and no code-to-text mapping happens
    ''' here.
    ''' </summary>
    ReadOnly Property Part_RelacionDominio_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.Part_RelacionDominio_Codigo
        Get
            Return Me.CampoPorNombre("Part_RelacionDominio_Codigo")
        End Get
    End Property

    ''' <summary>
    ''' This is fetched independently of the Codigo variant.
    ''' </summary>
    ReadOnly Property Part_RelacionDominio_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.Part_RelacionDominio_Texto
        Get
            Return Me.CampoPorNombre("Part_RelacionDominio_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The T-prefixed keys are distinct from the TRA-prefixed ones below.
    ''' </summary>
    ReadOnly Property TCuerpoComp() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.TCuerpoComp
        Get
            Return Me.CampoPorNombre("TCuerpoComp")
        End Get
    End Property

    ''' <summary>
    ''' This key differs from TRADNI and ADNI.
    ''' </summary>
    ReadOnly Property TDNI() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.TDNI
        Get
            Return Me.CampoPorNombre("TDNI")
        End Get
    End Property

    ''' <summary>
    ''' This key is separate from TRANombre.
    ''' </summary>
    ReadOnly Property TNombre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.TNombre
        Get
            Return Me.CampoPorNombre("TNombre")
        End Get
    End Property

    ''' <summary>
    ''' This is an independent lookup from TCuerpoComp.
    ''' </summary>
    ReadOnly Property TRACuerpoComp() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.TRACuerpoComp
        Get
            Return Me.CampoPorNombre("TRACuerpoComp")
        End Get
    End Property

    ''' <summary>
    ''' This key is distinct from TDNI despite the shared suffix.
    ''' </summary>
    ReadOnly Property TRADNI() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.TRADNI
        Get
            Return Me.CampoPorNombre("TRADNI")
        End Get
    End Property

    ''' <summary>
    ''' The key is sent exactly as written, like every literal in this class.
    ''' </summary>
    ReadOnly Property TRANombre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposOtorgantes.TRANombre
        Get
            Return Me.CampoPorNombre("TRANombre")
        End Get
    End Property

    ''' <summary>
    ''' This is the only constructor, so callers must pass a ClsEnlaceNotarnet and a ClsIni.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        ' No state is added here. The base holds everything, and exceptions from its constructor
        ' propagate unchanged.
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace

' Exposes the fields of one text-field group as a typed collection on top of ClsCamposTextos. The
' constructor hands its two dependencies to the base, and the overridden members forward there
' unchanged. Each named read-only property resolves one field by passing a fixed key string to
' CampoPorNombre. No state is held in this class, so every read goes back through the base lookup,
' and the fields present and their values are whatever the base currently holds. ConstanteAsociada
' supplies this group's value from ClsConstantesCampos, and enumeration also forwards to the base.
Namespace Textos
    ''' <summary>
    ''' The class is not sealed. Every named accessor below calls CampoPorNombre through Me, so a
    ''' subclass that overrides CampoPorNombre would change what all of them return at once.
    ''' </summary>
    Public Class ClsCamposOtorgantes
        Inherits PelleVan.Textos.ClsCamposTextos

        ''' <summary>
        ''' Both arguments go straight to the base constructor, in the order received, with no
        ''' checks here. Whatever the base does with them, including when one is Nothing, is not
        ''' altered by this class.
        ''' </summary>
        Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
            MyBase.New(en, ini)
        End Sub

        ''' <summary>
        ''' This is a pure pass-through in both directions. A read returns exactly what was last
        ''' set, whether through this override or through a base-typed reference, because both reach
        ''' the same base member.
        ''' </summary>
        Public Overrides Property GuardarCambiosInmediatamente() As Boolean
            Get
                Return MyBase.GuardarCambiosInmediatamente
            End Get
            Set(ByVal value As Boolean)
                MyBase.GuardarCambiosInmediatamente = value
            End Set
        End Property

        ''' <summary>
        ''' As the Default property, it lets an instance be indexed as campos("OtorNombre"), which
        ''' lands here. Every typed accessor in this class also routes through this member, so a
        ''' change here affects all of them together. It also reaches fields that have no accessor
        ''' of their own.
        ''' </summary>
        Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property

        ''' <summary>
        ''' Looks a field up by a Short identifier instead of a key string. It forwards unchanged,
        ''' so the accepted range of id and the result for an unknown id are whatever the base
        ''' gives.
        ''' </summary>
        Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property

        ''' <summary>
        ''' The count is forwarded from the base. It reflects the fields the base holds, not the
        ''' number of typed accessors declared in this class, and the two need not match.
        ''' </summary>
        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property

        ''' <summary>
        ''' Builds a new ClsConstantesCampos on every read and returns its C_TIPOOTO member. Nothing
        ''' is cached, so the result depends only on how that type initialises the member.
        ''' </summary>
        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Dim con As New ClsConstantesCampos()
                Return con.C_TIPOOTO
            End Get
        End Property

        ''' <summary>
        ''' This is the first of the A-prefixed accessors. Each accessor from here on does a fresh
        ''' base lookup on every read, so a caller that uses the same field repeatedly can keep the
        ''' returned ClsCampoTextos instead of re-reading the property.
        ''' </summary>
        Public ReadOnly Property ACuerpoComp() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ACuerpoComp")
            End Get
        End Property
        Public ReadOnly Property ADNI() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ADNI")
            End Get
        End Property
        ''' <summary>
        ''' The ADQ-prefixed accessors repeat the A-prefixed trio (CuerpoComp, DNI, Nombre) under
        ''' their own keys. Reading one group never touches the other.
        ''' </summary>
        Public ReadOnly Property ADQCuerpoComp() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ADQCuerpoComp")
            End Get
        End Property
        Public ReadOnly Property ADQDNI() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ADQDNI")
            End Get
        End Property
        Public ReadOnly Property ADQNombre() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ADQNombre")
            End Get
        End Property
        Public ReadOnly Property ANombre() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ANombre")
            End Get
        End Property
        ''' <summary>
        ''' In each Otor-prefixed accessor, the key string matches the property name letter for
        ''' letter. Renaming only the property keeps it pointing at the same field, while editing
        ''' only the string changes which field it returns.
        ''' </summary>
        Public ReadOnly Property OtorBarrio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorBarrio")
            End Get
        End Property
        Public ReadOnly Property OtorCalle() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorCalle")
            End Get
        End Property
        Public ReadOnly Property OtorCapital() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorCapital")
            End Get
        End Property
        Public ReadOnly Property OtorClaveEmisor() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorClaveEmisor")
            End Get
        End Property
        ''' <summary>
        ''' OtorCod_Muni and OtorCod_Prov are standalone keys. Nothing here ties them to
        ''' OtorMunicipio or OtorProv, so each is read on its own.
        ''' </summary>
        Public ReadOnly Property OtorCod_Muni() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorCod_Muni")
            End Get
        End Property
        Public ReadOnly Property OtorCod_Prov() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorCod_Prov")
            End Get
        End Property
        Public ReadOnly Property OtorCodigo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorCodigo")
            End Get
        End Property
        Public ReadOnly Property OtorCodigoPais() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorCodigoPais")
            End Get
        End Property
        Public ReadOnly Property OtorComparece() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorComparece")
            End Get
        End Property
        ''' <summary>
        ''' The Conyuge accessors repeat the identity-document layout of the main Otor ones under
        ''' separate keys: Dni, DniCompleto, DniResto, DniTipo, DniTipoCodigo, Nacion and
        ''' Nacionalidad. A change to one layout should be checked against the other.
        ''' </summary>
        Public ReadOnly Property OtorConyuge() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyuge")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeComparece() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeComparece")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeDni() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeDni")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeDniCompleto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeDniCompleto")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeDniResto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeDniResto")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeDniTipo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeDniTipo")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeDniTipoCodigo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeDniTipoCodigo")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeNacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeNacion")
            End Get
        End Property
        Public ReadOnly Property OtorConyugeNacionalidad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorConyugeNacionalidad")
            End Get
        End Property
        ''' <summary>
        ''' Document data is spread across several keys: Dni, DniCompleto, DniRep, DniResto, DniTipo
        ''' and DniTipoCodigo. This class keeps no link between them, so keeping them consistent
        ''' falls to the code that writes the values.
        ''' </summary>
        Public ReadOnly Property OtorDni() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorDni")
            End Get
        End Property
        Public ReadOnly Property OtorDniCompleto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorDniCompleto")
            End Get
        End Property
        Public ReadOnly Property OtorDniRep() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorDniRep")
            End Get
        End Property
        Public ReadOnly Property OtorDniResto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorDniResto")
            End Get
        End Property
        Public ReadOnly Property OtorDniTipo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorDniTipo")
            End Get
        End Property
        Public ReadOnly Property OtorDniTipoCodigo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorDniTipoCodigo")
            End Get
        End Property
        Public ReadOnly Property OtorEMail() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorEMail")
            End Get
        End Property
        ''' <summary>
        ''' Several fields come as text and code pairs, such as Estado/EstadoCodigo,
        ''' DniTipo/DniTipoCodigo, TipoSociedad/TipoSociedadCodigo and
        ''' PaisResidencia/PaisResidenciaCodigo. Each half is a separate field fetched by its own
        ''' lookup, and nothing here fills one from the other.
        ''' </summary>
        Public ReadOnly Property OtorEstado() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorEstado")
            End Get
        End Property
        Public ReadOnly Property OtorEstadoCodigo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorEstadoCodigo")
            End Get
        End Property
        Public ReadOnly Property OtorExento() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorExento")
            End Get
        End Property
        Public ReadOnly Property OtorFax() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorFax")
            End Get
        End Property
        Public ReadOnly Property OtorFechaCapitulaciones() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorFechaCapitulaciones")
            End Get
        End Property
        ''' <summary>
        ''' Unlike the property name and its neighbours, this key starts with a lowercase letter. It
        ''' reaches the intended field only if the base lookup matches that spelling, so match the
        ''' stored field name exactly before changing it.
        ''' </summary>
        Public ReadOnly Property OtorFechaNacimiento() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("otorFechaNacimiento")
            End Get
        End Property
        ''' <summary>
        ''' OtorFolio, OtorHoja, OtorLibro, OtorInscripcion, OtorRegistro, OtorTomoGeneral,
        ''' OtorTomoSeccion and OtorNumSeccion are each independent keys. None is derived from
        ''' another in this class.
        ''' </summary>
        Public ReadOnly Property OtorFolio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorFolio")
            End Get
        End Property
        Public ReadOnly Property OtorHoja() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorHoja")
            End Get
        End Property
        Public ReadOnly Property OtorIdentificacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorIdentificacion")
            End Get
        End Property
        Public ReadOnly Property OtorIdioma() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorIdioma")
            End Get
        End Property
        Public ReadOnly Property OtorIncapacida() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorIncapacida")
            End Get
        End Property
        Public ReadOnly Property OtorInscripcion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorInscripcion")
            End Get
        End Property
        Public ReadOnly Property OtorLibro() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorLibro")
            End Get
        End Property
        Public ReadOnly Property OtorLugarCapitulaciones() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorLugarCapitulaciones")
            End Get
        End Property
        Public ReadOnly Property OtorLugarNacimiento() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorLugarNacimiento")
            End Get
        End Property
        Public ReadOnly Property OtorMayor() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorMayor")
            End Get
        End Property
        Public ReadOnly Property OtorMunicipio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorMunicipio")
            End Get
        End Property
        Public ReadOnly Property OtorNacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNacion")
            End Get
        End Property
        Public ReadOnly Property OtorNacionalidad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNacionalidad")
            End Get
        End Property
        Public ReadOnly Property OtorNombre() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNombre")
            End Get
        End Property
        Public ReadOnly Property OtorNombreApellidoPrimero() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNombreApellidoPrimero")
            End Get
        End Property
        Public ReadOnly Property OtorNombreApellidoSegundo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNombreApellidoSegundo")
            End Get
        End Property
        Public ReadOnly Property OtorNombrePropio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNombrePropio")
            End Get
        End Property
        Public ReadOnly Property OtorNotario() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNotario")
            End Get
        End Property
        Public ReadOnly Property OtorNumeroOperacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNumeroOperacion")
            End Get
        End Property
        ''' <summary>
        ''' OtorNumeroOperacionYOtorgante has its own key, separate from OtorNumeroOperacion.
        ''' Reading one neither reads nor builds the other here.
        ''' </summary>
        Public ReadOnly Property OtorNumeroOperacionYOtorgante() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNumeroOperacionYOtorgante")
            End Get
        End Property
        Public ReadOnly Property OtorNumeroTitulos() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNumeroTitulos")
            End Get
        End Property
        Public ReadOnly Property OtorNumSeccion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorNumSeccion")
            End Get
        End Property
        Public ReadOnly Property OtorPaisResidencia() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorPaisResidencia")
            End Get
        End Property
        Public ReadOnly Property OtorPaisResidenciaCodigo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorPaisResidenciaCodigo")
            End Get
        End Property
        Public ReadOnly Property OtorParaisoFiscal() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorParaisoFiscal")
            End Get
        End Property
        Public ReadOnly Property OtorParcial() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorParcial")
            End Get
        End Property
        ''' <summary>
        ''' The Participacion accessors hold a holding's amount, number of titles, and first and
        ''' last title numbers as separate fields. No arithmetic between them happens here. For
        ''' example, an initial title of 1, a final title of 100 and a count of 100 are stored and
        ''' read independently, and nothing checks that they agree.
        ''' </summary>
        Public ReadOnly Property OtorParticipacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorParticipacion")
            End Get
        End Property
        Public ReadOnly Property OtorParticipacion_Importe() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorParticipacion_Importe")
            End Get
        End Property
        Public ReadOnly Property OtorParticipacion_NumeroTitulos() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorParticipacion_NumeroTitulos")
            End Get
        End Property
        Public ReadOnly Property OtorParticipacion_NumTituloFinal() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorParticipacion_NumTituloFinal")
            End Get
        End Property
        Public ReadOnly Property OtorParticipacion_NumTituloInicial() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorParticipacion_NumTituloInicial")
            End Get
        End Property
        Public ReadOnly Property OtorPoder() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorPoder")
            End Get
        End Property
        Public ReadOnly Property OtorPorcentaje() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorPorcentaje")
            End Get
        End Property
        Public ReadOnly Property OtorProtocolo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorProtocolo")
            End Get
        End Property
        Public ReadOnly Property OtorProv() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorProv")
            End Get
        End Property
        Public ReadOnly Property OtorProvinciaNacimiento() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorProvinciaNacimiento")
            End Get
        End Property
        ''' <summary>
        ''' OtorRegimenEconomicoMatrimonial, OtorFechaCapitulaciones and OtorLugarCapitulaciones are
        ''' unrelated lookups as far as this class goes. Nothing checks that they agree or that one
        ''' is present when another is.
        ''' </summary>
        Public ReadOnly Property OtorRegimenEconomicoMatrimonial() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorRegimenEconomicoMatrimonial")
            End Get
        End Property
        Public ReadOnly Property OtorRegistro() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorRegistro")
            End Get
        End Property
        Public ReadOnly Property OtorRelaciondeDominio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorRelaciondeDominio")
            End Get
        End Property
        Public ReadOnly Property OtorRepresentacion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorRepresentacion")
            End Get
        End Property
        Public ReadOnly Property OtorSexo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorSexo")
            End Get
        End Property
        Public ReadOnly Property OtorTelefono() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorTelefono")
            End Get
        End Property
        Public ReadOnly Property OtorTipoSociedad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorTipoSociedad")
            End Get
        End Property
        Public ReadOnly Property OtorTipoSociedadCodigo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorTipoSociedadCodigo")
            End Get
        End Property
        Public ReadOnly Property OtorTitular() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorTitular")
            End Get
        End Property
        Public ReadOnly Property OtorTitularNuevo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorTitularNuevo")
            End Get
        End Property
        Public ReadOnly Property OtorTomoGeneral() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorTomoGeneral")
            End Get
        End Property
        Public ReadOnly Property OtorTomoSeccion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorTomoSeccion")
            End Get
        End Property
        Public ReadOnly Property OtorValorNominal() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("OtorValorNominal")
            End Get
        End Property
        ''' <summary>
        ''' The Part_ accessors use an underscore-separated key pattern unlike the Otor ones, but
        ''' they resolve the same way through the default property.
        ''' </summary>
        Public ReadOnly Property Part_Porcentaje() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Part_Porcentaje")
            End Get
        End Property
        Public ReadOnly Property Part_RelacionDominio_Codigo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Part_RelacionDominio_Codigo")
            End Get
        End Property
        Public ReadOnly Property Part_RelacionDominio_Texto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Part_RelacionDominio_Texto")
            End Get
        End Property
        ''' <summary>
        ''' The T- and TRA-prefixed accessors repeat the CuerpoComp, DNI and Nombre trio seen with A
        ''' and ADQ, each under its own key.
        ''' </summary>
        Public ReadOnly Property TCuerpoComp() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TCuerpoComp")
            End Get
        End Property
        Public ReadOnly Property TDNI() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TDNI")
            End Get
        End Property
        Public ReadOnly Property TNombre() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TNombre")
            End Get
        End Property
        Public ReadOnly Property TRACuerpoComp() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TRACuerpoComp")
            End Get
        End Property
        Public ReadOnly Property TRADNI() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TRADNI")
            End Get
        End Property
        Public ReadOnly Property TRANombre() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TRANombre")
            End Get
        End Property

#Region "Enumerar"
        ''' <summary>
        ''' Declaring Overloads with the base's signature hides the base method by signature. A call
        ''' through a ClsCamposOtorgantes reference binds here and one through a base-typed
        ''' reference binds to the base. Both yield the same enumerator, because this one only
        ''' forwards.
        ''' </summary>
        Public Overloads Function GetEnumerator() As IEnumerator
            Return MyBase.GetEnumerator()
        End Function
#End Region

    End Class
End Namespace

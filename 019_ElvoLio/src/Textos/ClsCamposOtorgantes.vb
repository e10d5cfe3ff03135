' Presents one category of text fields as a COM-visible class, layering a named accessor for each
' field over the generic lookup inherited from ClsCamposTextos. Every named property passes a
' fixed string to CampoPorNombre, so all reads flow through that single lookup into whatever the
' base class holds; this class declares no fields of its own. The ClsIni object given to the
' constructor is the only input the class receives and goes straight to the base.
' ConstanteAsociada supplies the type constant for this field set, and the lookup, count and
' enumerator overrides all defer to the base implementation.
Imports DalneRel

Namespace Textos
''' <summary>
''' ComClass exposes the class to COM under the three GUID constants declared below. Registered COM
''' clients bind to the class, interface and events identifiers, so once clients exist these values
''' have to stay fixed or those clients stop resolving the class.
''' </summary>
<ComClass(ClsCamposOtorgantes.ClassId, ClsCamposOtorgantes.InterfaceId, ClsCamposOtorgantes.EventsId)> _
Public Class ClsCamposOtorgantes
    Inherits ClsCamposTextos
    'Todos los campos relacionados con participantes

    Public Const ClassId As String = "e1cc75bb-a3ad-4086-ada6-a3f5bb362def"
    ''' <summary>
    ''' The three identifiers have to differ from one another because each names a different COM
    ''' entity. The ComClass attribute above reads these constants by name, so renaming one means
    ''' updating the attribute too.
    ''' </summary>
    Public Const InterfaceId As String = "b35f33a3-6c0e-447a-99c3-76f00a655312"
    ''' <summary>
    ''' Nothing else in this class reads these constants; they exist only for the attribute.
    ''' </summary>
    Public Const EventsId As String = "9a7f09a0-4408-4dde-a300-29ffa56eadff"

    ''' <summary>
    ''' Forwards the configuration object unchanged and adds nothing. Every field the accessors
    ''' later return therefore depends entirely on what the base constructor sets up from ini.
    ''' </summary>
    Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)
    End Sub

    ''' <summary>
    ''' Overrides the base lookup only to delegate to it, which keeps the member declared in this
    ''' class itself. Every named property below calls CampoPorNombre through virtual dispatch, so a
    ''' change to this body, or a further override in a subclass, changes what all of them return at
    ''' once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            ' MyBase forces the base implementation. A plain CampoPorNombre call here would
            ' dispatch back into this same override and recurse until the stack overflows.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Lookup by numeric id, delegated unchanged. Because the parameter is Short, a caller holding
    ''' an Integer such as 40000 fails when converting it, before the base is ever reached.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The count comes straight from the base, so it reflects the fields the base holds rather than
    ''' the number of named properties declared here; adding a property in this class does not
    ''' change it.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' Overrides the base hook that identifies which field set this is. The value is read from a
    ''' fresh ClsConstantesCampos on every access, so nothing is cached and each read allocates one
    ''' object.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return (New ClsConstantesCampos()).C_TIPOOTO
        End Get
    End Property

    ''' <summary>
    ''' First of the named accessors. Each one is a fixed-string lookup through CampoPorNombre, so
    ''' the string literal, not the property name, decides which field comes back. What a name the
    ''' base does not hold yields is decided by the base lookup, not here.
    ''' </summary>
    Public ReadOnly Property ACuerpoComp() As ClsCampoTextos
        Get
            Return CampoPorNombre("ACuerpoComp")
        End Get
    End Property

    Public ReadOnly Property ADNI() As ClsCampoTextos
        Get
            Return CampoPorNombre("ADNI")
        End Get
    End Property

    ''' <summary>
    ''' The same CuerpoComp, DNI and Nombre trio as the A-prefixed accessors, under the ADQ prefix.
    ''' The T and TRA prefixes further down repeat the trio, so each prefix group consists of these
    ''' three names.
    ''' </summary>
    Public ReadOnly Property ADQCuerpoComp() As ClsCampoTextos
        Get
            Return CampoPorNombre("ADQCuerpoComp")
        End Get
    End Property

    Public ReadOnly Property ADQDNI() As ClsCampoTextos
        Get
            Return CampoPorNombre("ADQDNI")
        End Get
    End Property

    Public ReadOnly Property ADQNombre() As ClsCampoTextos
        Get
            Return CampoPorNombre("ADQNombre")
        End Get
    End Property

    ''' <summary>
    ''' Accessors are ordered alphabetically by field name, which is why ANombre sits after the ADQ
    ''' group rather than next to ADNI.
    ''' </summary>
    Public ReadOnly Property ANombre() As ClsCampoTextos
        Get
            Return CampoPorNombre("ANombre")
        End Get
    End Property

    ''' <summary>
    ''' Start of the Otor-prefixed fields. As with every accessor here, each read performs a full
    ''' lookup through CampoPorNombre, since this class keeps no reference to a field once it has
    ''' returned it.
    ''' </summary>
    Public ReadOnly Property OtorBarrio() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorBarrio")
        End Get
    End Property

    Public ReadOnly Property OtorCalle() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorCalle")
        End Get
    End Property

    Public ReadOnly Property OtorCapital() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorCapital")
        End Get
    End Property

    Public ReadOnly Property OtorClaveEmisor() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorClaveEmisor")
        End Get
    End Property

    ''' <summary>
    ''' The underscore is part of the stored field name and is kept in the literal; the property
    ''' name copies it so that the two stay identical, as does OtorCod_Prov below.
    ''' </summary>
    Public ReadOnly Property OtorCod_Muni() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorCod_Muni")
        End Get
    End Property

    Public ReadOnly Property OtorCod_Prov() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorCod_Prov")
        End Get
    End Property

    Public ReadOnly Property OtorCodigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorCodigo")
        End Get
    End Property

    Public ReadOnly Property OtorCodigoPais() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorCodigoPais")
        End Get
    End Property

    Public ReadOnly Property OtorComparece() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorComparece")
        End Get
    End Property

    ''' <summary>
    ''' The Conyuge accessors mirror the owner's identity set: Dni, DniCompleto, DniResto, DniTipo,
    ''' DniTipoCodigo, Nacion and Nacionalidad each exist both with and without the Conyuge part in
    ''' their names.
    ''' </summary>
    Public ReadOnly Property OtorConyuge() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyuge")
        End Get
    End Property

    Public ReadOnly Property OtorConyugeComparece() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeComparece")
        End Get
    End Property

    Public ReadOnly Property OtorConyugeDni() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeDni")
        End Get
    End Property

    Public ReadOnly Property OtorConyugeDniCompleto() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeDniCompleto")
        End Get
    End Property

    Public ReadOnly Property OtorConyugeDniResto() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeDniResto")
        End Get
    End Property

    Public ReadOnly Property OtorConyugeDniTipo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeDniTipo")
        End Get
    End Property

    ''' <summary>
    ''' A text field and its Codigo counterpart, as with DniTipo and DniTipoCodigo, are two separate
    ''' lookups. Reading one neither derives nor updates the other in this class.
    ''' </summary>
    Public ReadOnly Property OtorConyugeDniTipoCodigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeDniTipoCodigo")
        End Get
    End Property

    Public ReadOnly Property OtorConyugeNacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeNacion")
        End Get
    End Property

    Public ReadOnly Property OtorConyugeNacionalidad() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorConyugeNacionalidad")
        End Get
    End Property

    Public ReadOnly Property OtorDni() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorDni")
        End Get
    End Property

    Public ReadOnly Property OtorDniCompleto() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorDniCompleto")
        End Get
    End Property

    Public ReadOnly Property OtorDniRep() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorDniRep")
        End Get
    End Property

    Public ReadOnly Property OtorDniResto() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorDniResto")
        End Get
    End Property

    Public ReadOnly Property OtorDniTipo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorDniTipo")
        End Get
    End Property

    Public ReadOnly Property OtorDniTipoCodigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorDniTipoCodigo")
        End Get
    End Property

    Public ReadOnly Property OtorEMail() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorEMail")
        End Get
    End Property

    ''' <summary>
    ''' OtorEstado and OtorEstadoCodigo form another text/code pair, like OtorPaisResidencia,
    ''' OtorTipoSociedad and the Part_RelacionDominio fields further down. Each half of a pair is
    ''' fetched on its own.
    ''' </summary>
    Public ReadOnly Property OtorEstado() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorEstado")
        End Get
    End Property

    Public ReadOnly Property OtorEstadoCodigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorEstadoCodigo")
        End Get
    End Property

    Public ReadOnly Property OtorExento() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorExento")
        End Get
    End Property

    Public ReadOnly Property OtorFax() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorFax")
        End Get
    End Property

    Public ReadOnly Property OtorFechaCapitulaciones() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorFechaCapitulaciones")
        End Get
    End Property

    ''' <summary>
    ''' The literal keeps the lowercase initial that the property name also uses. Whether a
    ''' differently cased name would find the same field depends on how the base lookup compares
    ''' names.
    ''' </summary>
    Public ReadOnly Property otorFechaNacimiento() As ClsCampoTextos
        Get
            Return CampoPorNombre("otorFechaNacimiento")
        End Get
    End Property

    Public ReadOnly Property OtorFolio() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorFolio")
        End Get
    End Property

    Public ReadOnly Property OtorHoja() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorHoja")
        End Get
    End Property

    Public ReadOnly Property OtorIdentificacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorIdentificacion")
        End Get
    End Property

    Public ReadOnly Property OtorIdioma() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorIdioma")
        End Get
    End Property

    ''' <summary>
    ''' The literal matches the property spelling exactly, and the lookup uses this exact string, so
    ''' both have to keep this form to reach the same field.
    ''' </summary>
    Public ReadOnly Property OtorIncapacida() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorIncapacida")
        End Get
    End Property

    Public ReadOnly Property OtorInscripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorInscripcion")
        End Get
    End Property

    Public ReadOnly Property OtorLibro() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorLibro")
        End Get
    End Property

    Public ReadOnly Property OtorLugarCapitulaciones() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorLugarCapitulaciones")
        End Get
    End Property

    Public ReadOnly Property OtorLugarNacimiento() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorLugarNacimiento")
        End Get
    End Property

    Public ReadOnly Property OtorMayor() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorMayor")
        End Get
    End Property

    Public ReadOnly Property OtorMunicipio() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorMunicipio")
        End Get
    End Property

    Public ReadOnly Property OtorNacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNacion")
        End Get
    End Property

    Public ReadOnly Property OtorNacionalidad() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNacionalidad")
        End Get
    End Property

    Public ReadOnly Property OtorNombre() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNombre")
        End Get
    End Property

    ''' <summary>
    ''' OtorNombre, OtorNombrePropio and the two Apellido accessors are independent lookups; this
    ''' class does not compose a full name from the parts.
    ''' </summary>
    Public ReadOnly Property OtorNombreApellidoPrimero() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNombreApellidoPrimero")
        End Get
    End Property

    Public ReadOnly Property OtorNombreApellidoSegundo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNombreApellidoSegundo")
        End Get
    End Property

    Public ReadOnly Property OtorNombrePropio() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNombrePropio")
        End Get
    End Property

    Public ReadOnly Property OtorNotario() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNotario")
        End Get
    End Property

    Public ReadOnly Property OtorNumeroOperacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNumeroOperacion")
        End Get
    End Property

    ''' <summary>
    ''' A stored field of its own. The getter only performs a lookup and does not join
    ''' OtorNumeroOperacion with anything.
    ''' </summary>
    Public ReadOnly Property OtorNumeroOperacionYOtorgante() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNumeroOperacionYOtorgante")
        End Get
    End Property

    Public ReadOnly Property OtorNumeroTitulos() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNumeroTitulos")
        End Get
    End Property

    Public ReadOnly Property OtorNumSeccion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorNumSeccion")
        End Get
    End Property

    Public ReadOnly Property OtorPaisResidencia() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorPaisResidencia")
        End Get
    End Property

    Public ReadOnly Property OtorPaisResidenciaCodigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorPaisResidenciaCodigo")
        End Get
    End Property

    Public ReadOnly Property OtorParaisoFiscal() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorParaisoFiscal")
        End Get
    End Property

    Public ReadOnly Property OtorParcial() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorParcial")
        End Get
    End Property

    Public ReadOnly Property OtorParticipacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorParticipacion")
        End Get
    End Property

    ''' <summary>
    ''' The Participacion_ family separates its suffixes with underscores. NumTituloInicial and
    ''' NumTituloFinal are fetched independently, so no check between the two values happens here.
    ''' </summary>
    Public ReadOnly Property OtorParticipacion_Importe() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorParticipacion_Importe")
        End Get
    End Property

    Public ReadOnly Property OtorParticipacion_NumeroTitulos() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorParticipacion_NumeroTitulos")
        End Get
    End Property

    Public ReadOnly Property OtorParticipacion_NumTituloFinal() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorParticipacion_NumTituloFinal")
        End Get
    End Property

    Public ReadOnly Property OtorParticipacion_NumTituloInicial() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorParticipacion_NumTituloInicial")
        End Get
    End Property

    Public ReadOnly Property OtorPoder() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorPoder")
        End Get
    End Property

    Public ReadOnly Property OtorPorcentaje() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorPorcentaje")
        End Get
    End Property

    Public ReadOnly Property OtorProtocolo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorProtocolo")
        End Get
    End Property

    Public ReadOnly Property OtorProv() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorProv")
        End Get
    End Property

    Public ReadOnly Property OtorProvinciaNacimiento() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorProvinciaNacimiento")
        End Get
    End Property

    Public ReadOnly Property OtorRegimenEconomicoMatrimonial() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorRegimenEconomicoMatrimonial")
        End Get
    End Property

    Public ReadOnly Property OtorRegistro() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorRegistro")
        End Get
    End Property

    ''' <summary>
    ''' OtorRelaciondeDominio, with a lowercase "de", is a different name from the
    ''' Part_RelacionDominio_Codigo and Part_RelacionDominio_Texto pair further down and resolves to
    ''' a separate field.
    ''' </summary>
    Public ReadOnly Property OtorRelaciondeDominio() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorRelaciondeDominio")
        End Get
    End Property

    Public ReadOnly Property OtorRepresentacion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorRepresentacion")
        End Get
    End Property

    Public ReadOnly Property OtorSexo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorSexo")
        End Get
    End Property

    Public ReadOnly Property OtorTelefono() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorTelefono")
        End Get
    End Property

    Public ReadOnly Property OtorTipoSociedad() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorTipoSociedad")
        End Get
    End Property

    Public ReadOnly Property OtorTipoSociedadCodigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorTipoSociedadCodigo")
        End Get
    End Property

    Public ReadOnly Property OtorTitular() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorTitular")
        End Get
    End Property

    Public ReadOnly Property OtorTitularNuevo() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorTitularNuevo")
        End Get
    End Property

    Public ReadOnly Property OtorTomoGeneral() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorTomoGeneral")
        End Get
    End Property

    Public ReadOnly Property OtorTomoSeccion() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorTomoSeccion")
        End Get
    End Property

    Public ReadOnly Property OtorValorNominal() As ClsCampoTextos
        Get
            Return CampoPorNombre("OtorValorNominal")
        End Get
    End Property

    ''' <summary>
    ''' Part_Porcentaje and OtorPorcentaje are different literals and therefore reach different
    ''' fields; the Part_ prefix groups this one with the two RelacionDominio fields that follow.
    ''' </summary>
    Public ReadOnly Property Part_Porcentaje() As ClsCampoTextos
        Get
            Return CampoPorNombre("Part_Porcentaje")
        End Get
    End Property

    Public ReadOnly Property Part_RelacionDominio_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Part_RelacionDominio_Codigo")
        End Get
    End Property

    Public ReadOnly Property Part_RelacionDominio_Texto() As ClsCampoTextos
        Get
            Return CampoPorNombre("Part_RelacionDominio_Texto")
        End Get
    End Property

    ''' <summary>
    ''' The T and TRA groups repeat the CuerpoComp, DNI and Nombre trio. The alphabetical ordering
    ''' places every TRA entry after the T ones.
    ''' </summary>
    Public ReadOnly Property TCuerpoComp() As ClsCampoTextos
        Get
            Return CampoPorNombre("TCuerpoComp")
        End Get
    End Property

    Public ReadOnly Property TDNI() As ClsCampoTextos
        Get
            Return CampoPorNombre("TDNI")
        End Get
    End Property

    Public ReadOnly Property TNombre() As ClsCampoTextos
        Get
            Return CampoPorNombre("TNombre")
        End Get
    End Property

    Public ReadOnly Property TRACuerpoComp() As ClsCampoTextos
        Get
            Return CampoPorNombre("TRACuerpoComp")
        End Get
    End Property

    Public ReadOnly Property TRADNI() As ClsCampoTextos
        Get
            Return CampoPorNombre("TRADNI")
        End Get
    End Property

    Public ReadOnly Property TRANombre() As ClsCampoTextos
        Get
            Return CampoPorNombre("TRANombre")
        End Get
    End Property

    ''' <summary>
    ''' Enumeration is delegated to the base, so a For Each over this object yields whatever the
    ''' base collection holds, in its order, independent of the named properties above.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator
    End Function

End Class
End Namespace

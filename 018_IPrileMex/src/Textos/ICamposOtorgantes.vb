' Declares a named set of text fields, each exposed as a read-only property that returns an
' ICampoTextos. It extends ICamposTextos and re-declares that interface's lookup, count,
' enumeration and setting members with Shadows. Code holding an ICamposOtorgantes reference binds
' to these declarations, while code holding the base reference binds to the inherited ones. An
' implementing class has to satisfy both sets, which one member can do by naming both in its
' Implements clause. Beyond the shared members, callers reach individual fields through the typed
' properties or through the indexers.
Imports IBelneTro.config.datacarga

Namespace Textos
''' <summary>
''' The fixed Guid gives COM clients a stable identity for this interface. Early-bound clients
''' depend on the member order below, so inserting, removing or reordering members changes the
''' layout they were built against while the Guid stays the same.
''' </summary>
<System.Runtime.InteropServices.Guid("A7AFDFC9-05A3-4F28-AC4F-21957B2F99DE")> _
Public Interface ICamposOtorgantes
    Inherits ICamposTextos

    ''' <summary>
    ''' The only member a caller can assign; every other member of this interface is read-only.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    ''' <summary>
    ''' Default lets callers write campos("name") on a reference of this type instead of naming the
    ''' property.
    ''' </summary>
    Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    ''' <summary>
    ''' Ids are typed Short, so any id passed here lies between -32768 and 32767. A caller holding
    ''' an Integer needs a narrowing conversion, which throws OverflowException outside that range,
    ''' for example for 40000.
    ''' </summary>
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    ''' <summary>
    ''' Returns the non-generic IEnumerator, so items arrive as Object. A For Each whose loop
    ''' variable is typed ICampoTextos casts each item at run time and throws InvalidCastException
    ''' on any item of another type.
    ''' </summary>
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

    ''' <summary>
    ''' Each typed property below hands back an ICampoTextos and has no setter. Callers can work
    ''' with the returned object but cannot replace, through this interface, which object the
    ''' property yields.
    ''' </summary>
    ReadOnly Property ACuerpoComp() As ICampoTextos
    ReadOnly Property ADNI() As ICampoTextos
    ReadOnly Property ADQCuerpoComp() As ICampoTextos
    ReadOnly Property ADQDNI() As ICampoTextos
    ReadOnly Property ADQNombre() As ICampoTextos
    ReadOnly Property ANombre() As ICampoTextos

#Region "TextosOtorgantes"

    ''' <summary>
    ''' The region directive only groups lines in the editor and has no effect on the compiled
    ''' interface, so these are ordinary members of ICamposOtorgantes alongside those outside the
    ''' region.
    ''' </summary>
    ReadOnly Property OtorBarrio() As ICampoTextos
    ReadOnly Property OtorCalle() As ICampoTextos
    ReadOnly Property OtorCapital() As ICampoTextos
    ReadOnly Property OtorClaveEmisor() As ICampoTextos
    ReadOnly Property OtorCod_Muni() As ICampoTextos
    ReadOnly Property OtorCod_Prov() As ICampoTextos
    ReadOnly Property OtorCodigo() As ICampoTextos
    ReadOnly Property OtorCodigoPais() As ICampoTextos
    ReadOnly Property OtorComparece() As ICampoTextos
    ReadOnly Property OtorConyuge() As ICampoTextos
    ReadOnly Property OtorConyugeComparece() As ICampoTextos
    ReadOnly Property OtorConyugeDni() As ICampoTextos
    ReadOnly Property OtorConyugeDniCompleto() As ICampoTextos
    ReadOnly Property OtorConyugeDniResto() As ICampoTextos
    ReadOnly Property OtorConyugeDniTipo() As ICampoTextos
    ReadOnly Property OtorConyugeDniTipoCodigo() As ICampoTextos
    ReadOnly Property OtorConyugeNacion() As ICampoTextos
    ReadOnly Property OtorConyugeNacionalidad() As ICampoTextos
    ReadOnly Property OtorDni() As ICampoTextos
    ReadOnly Property OtorDniCompleto() As ICampoTextos
    ReadOnly Property OtorDniRep() As ICampoTextos
    ReadOnly Property OtorDniResto() As ICampoTextos
    ReadOnly Property OtorDniTipo() As ICampoTextos
    ReadOnly Property OtorDniTipoCodigo() As ICampoTextos
    ReadOnly Property OtorEMail() As ICampoTextos
    ReadOnly Property OtorEstado() As ICampoTextos
    ReadOnly Property OtorEstadoCodigo() As ICampoTextos
    ReadOnly Property OtorExento() As ICampoTextos
    ReadOnly Property OtorFax() As ICampoTextos
    ReadOnly Property OtorFechaCapitulaciones() As ICampoTextos
    ReadOnly Property OtorFechaNacimiento() As ICampoTextos
    ReadOnly Property OtorFolio() As ICampoTextos
    ReadOnly Property OtorHoja() As ICampoTextos
    ReadOnly Property OtorIdentificacion() As ICampoTextos
    ReadOnly Property OtorIdioma() As ICampoTextos
    ReadOnly Property OtorIncapacida() As ICampoTextos
    ReadOnly Property OtorInscripcion() As ICampoTextos
    ReadOnly Property OtorLibro() As ICampoTextos
    ReadOnly Property OtorLugarCapitulaciones() As ICampoTextos
    ReadOnly Property OtorLugarNacimiento() As ICampoTextos
    ReadOnly Property OtorMayor() As ICampoTextos
    ReadOnly Property OtorMunicipio() As ICampoTextos
    ReadOnly Property OtorNacion() As ICampoTextos
    ReadOnly Property OtorNacionalidad() As ICampoTextos
    ReadOnly Property OtorNombre() As ICampoTextos
    ReadOnly Property OtorNombreApellidoPrimero() As ICampoTextos
    ReadOnly Property OtorNombreApellidoSegundo() As ICampoTextos
    ReadOnly Property OtorNombrePropio() As ICampoTextos
    ReadOnly Property OtorNotario() As ICampoTextos
    ReadOnly Property OtorNumeroOperacion() As ICampoTextos
    ReadOnly Property OtorNumeroOperacionYOtorgante() As ICampoTextos
    ReadOnly Property OtorNumeroTitulos() As ICampoTextos
    ReadOnly Property OtorNumSeccion() As ICampoTextos
    ReadOnly Property OtorPaisResidencia() As ICampoTextos
    ReadOnly Property OtorPaisResidenciaCodigo() As ICampoTextos
    ReadOnly Property OtorParaisoFiscal() As ICampoTextos
    ReadOnly Property OtorParcial() As ICampoTextos
    ReadOnly Property OtorParticipacion() As ICampoTextos
    ReadOnly Property OtorParticipacion_Importe() As ICampoTextos
    ReadOnly Property OtorParticipacion_NumeroTitulos() As ICampoTextos
    ReadOnly Property OtorParticipacion_NumTituloFinal() As ICampoTextos
    ReadOnly Property OtorParticipacion_NumTituloInicial() As ICampoTextos
    ReadOnly Property OtorPoder() As ICampoTextos
    ReadOnly Property OtorPorcentaje() As ICampoTextos
    ReadOnly Property OtorProtocolo() As ICampoTextos
    ReadOnly Property OtorProv() As ICampoTextos
    ReadOnly Property OtorProvinciaNacimiento() As ICampoTextos
    ReadOnly Property OtorRegimenEconomicoMatrimonial() As ICampoTextos
    ReadOnly Property OtorRegistro() As ICampoTextos
    ReadOnly Property OtorRelaciondeDominio() As ICampoTextos
    ReadOnly Property OtorRepresentacion() As ICampoTextos
    ReadOnly Property OtorSexo() As ICampoTextos
    ReadOnly Property OtorTelefono() As ICampoTextos
    ReadOnly Property OtorTipoSociedad() As ICampoTextos
    ReadOnly Property OtorTipoSociedadCodigo() As ICampoTextos
    ReadOnly Property OtorTitular() As ICampoTextos
    ReadOnly Property OtorTitularNuevo() As ICampoTextos
    ReadOnly Property OtorTomoGeneral() As ICampoTextos
    ReadOnly Property OtorTomoSeccion() As ICampoTextos
    ReadOnly Property OtorValorNominal() As ICampoTextos

#End Region

#Region "Campos sólo en Contrato: Participaciones"
    ''' <summary>
    ''' Part_RelacionDominio is split into separate _Codigo and _Texto members, each its own field
    ''' object. A code and its text are read independently, and nothing in this interface ties the
    ''' two together.
    ''' </summary>
    ReadOnly Property Part_Porcentaje() As ICampoTextos
    ReadOnly Property Part_RelacionDominio_Codigo() As ICampoTextos
    ReadOnly Property Part_RelacionDominio_Texto() As ICampoTextos
#End Region

    ''' <summary>
    ''' The T and TRA members mirror the A and ADQ groups above in shape, each group having
    ''' CuerpoComp, DNI and Nombre members.
    ''' </summary>
    ReadOnly Property TCuerpoComp() As ICampoTextos
    ReadOnly Property TDNI() As ICampoTextos
    ReadOnly Property TNombre() As ICampoTextos
    ReadOnly Property TRACuerpoComp() As ICampoTextos
    ReadOnly Property TRADNI() As ICampoTextos
    ReadOnly Property TRANombre() As ICampoTextos

End Interface
End Namespace

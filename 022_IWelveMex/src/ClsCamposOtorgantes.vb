' Declares a COM-identified collection contract that extends ClsCamposTextos with one read-only,
' strongly typed accessor per field, each returning a ClsCampoTextos. A caller can reach these
' objects three ways: through a named property, through the default indexer keyed by a String, or
' through CampoPorId keyed by a Short. Because the base contract inherits IEnumerable, the set can
' also be walked with For Each. GuardarCambiosInmediatamente is the only member a caller can
' assign; every other member here is read-only.
Imports System.Runtime.InteropServices
Imports IWelveMex.Objetos

Namespace Textos

    ''' <summary>
    ''' The fixed Guid gives COM clients a stable interface identifier. Changing it, or inserting or
    ''' reordering members ahead of existing ones, breaks clients already built against this layout,
    ''' so new accessors belong at the end of the list.
    ''' </summary>
    <Guid("52798548-3011-47C4-8EAA-2803F1E44ADA")>
    Public Interface ClsCamposOtorgantes
        Inherits ClsCamposTextos

        ''' <summary>
        ''' Redeclaring GetEnumerator and the other shared members here creates members of this
        ''' interface that hide the inherited ones of the same name. An implementing class must
        ''' satisfy both the inherited and the new ones, which a single method can do by naming each
        ''' in its Implements clause.
        ''' </summary>
        Function GetEnumerator() As System.Collections.IEnumerator
        Property GuardarCambiosInmediatamente As Boolean
        ''' <summary>
        ''' Default lets callers write campos("Nombre") instead of campos.CampoPorNombre("Nombre").
        ''' The key is a plain String, and how it is matched is left to the implementing class.
        ''' </summary>
        Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

        ''' <summary>
        ''' The id is a Short, so only values from -32768 to 32767 can be passed. A caller holding
        ''' an Integer must narrow it first, and CShort(40000), for instance, raises an
        ''' OverflowException under the default overflow checking.
        ''' </summary>
        ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        ''' <summary>
        ''' Nothing in the contract ties this count to the number of named accessors declared below.
        ''' </summary>
        ReadOnly Property NumeroCampos As Integer
        ReadOnly Property ConstanteAsociada As String

        ''' <summary>
        ''' Every accessor below returns the same ClsCampoTextos type, so code that handles one
        ''' field handles them all. The A, ADQ, T and TRA groups each expose CuerpoComp, DNI and
        ''' Nombre members.
        ''' </summary>
        ReadOnly Property ACuerpoComp As ClsCampoTextos
        ReadOnly Property ADNI As ClsCampoTextos
        ReadOnly Property ADQCuerpoComp As ClsCampoTextos
        ReadOnly Property ADQDNI As ClsCampoTextos
        ReadOnly Property ADQNombre As ClsCampoTextos
        ReadOnly Property ANombre As ClsCampoTextos
        ReadOnly Property OtorBarrio As ClsCampoTextos
        ReadOnly Property OtorCalle As ClsCampoTextos
        ReadOnly Property OtorCapital As ClsCampoTextos
        ReadOnly Property OtorClaveEmisor As ClsCampoTextos
        ReadOnly Property OtorCod_Muni As ClsCampoTextos
        ReadOnly Property OtorCod_Prov As ClsCampoTextos
        ReadOnly Property OtorCodigo As ClsCampoTextos
        ReadOnly Property OtorCodigoPais As ClsCampoTextos
        ReadOnly Property OtorComparece As ClsCampoTextos
        ''' <summary>
        ''' The OtorConyuge accessors repeat the Dni split of the Otor group (Dni, DniCompleto,
        ''' DniResto, DniTipo, DniTipoCodigo), so the same reading code can serve both.
        ''' </summary>
        ReadOnly Property OtorConyuge As ClsCampoTextos
        ReadOnly Property OtorConyugeComparece As ClsCampoTextos
        ReadOnly Property OtorConyugeDni As ClsCampoTextos
        ReadOnly Property OtorConyugeDniCompleto As ClsCampoTextos
        ReadOnly Property OtorConyugeDniResto As ClsCampoTextos
        ReadOnly Property OtorConyugeDniTipo As ClsCampoTextos
        ReadOnly Property OtorConyugeDniTipoCodigo As ClsCampoTextos
        ReadOnly Property OtorConyugeNacion As ClsCampoTextos
        ReadOnly Property OtorConyugeNacionalidad As ClsCampoTextos
        ReadOnly Property OtorDni As ClsCampoTextos
        ReadOnly Property OtorDniCompleto As ClsCampoTextos
        ReadOnly Property OtorDniRep As ClsCampoTextos
        ReadOnly Property OtorDniResto As ClsCampoTextos
        ReadOnly Property OtorDniTipo As ClsCampoTextos
        ReadOnly Property OtorDniTipoCodigo As ClsCampoTextos
        ReadOnly Property OtorEMail As ClsCampoTextos
        ReadOnly Property OtorEstado As ClsCampoTextos
        ReadOnly Property OtorEstadoCodigo As ClsCampoTextos
        ReadOnly Property OtorExento As ClsCampoTextos
        ReadOnly Property OtorFax As ClsCampoTextos
        ReadOnly Property OtorFechaCapitulaciones As ClsCampoTextos
        ReadOnly Property OtorFechaNacimiento As ClsCampoTextos
        ReadOnly Property OtorFolio As ClsCampoTextos
        ReadOnly Property OtorHoja As ClsCampoTextos
        ReadOnly Property OtorIdentificacion As ClsCampoTextos
        ReadOnly Property OtorIdioma As ClsCampoTextos
        ReadOnly Property OtorIncapacida As ClsCampoTextos
        ReadOnly Property OtorInscripcion As ClsCampoTextos
        ReadOnly Property OtorLibro As ClsCampoTextos
        ReadOnly Property OtorLugarCapitulaciones As ClsCampoTextos
        ReadOnly Property OtorLugarNacimiento As ClsCampoTextos
        ReadOnly Property OtorMayor As ClsCampoTextos
        ReadOnly Property OtorMunicipio As ClsCampoTextos
        ReadOnly Property OtorNacion As ClsCampoTextos
        ReadOnly Property OtorNacionalidad As ClsCampoTextos
        ReadOnly Property OtorNombre As ClsCampoTextos
        ReadOnly Property OtorNombreApellidoPrimero As ClsCampoTextos
        ReadOnly Property OtorNombreApellidoSegundo As ClsCampoTextos
        ReadOnly Property OtorNombrePropio As ClsCampoTextos
        ReadOnly Property OtorNotario As ClsCampoTextos
        ReadOnly Property OtorNumeroOperacion As ClsCampoTextos
        ReadOnly Property OtorNumeroOperacionYOtorgante As ClsCampoTextos
        ReadOnly Property OtorNumeroTitulos As ClsCampoTextos
        ReadOnly Property OtorNumSeccion As ClsCampoTextos
        ReadOnly Property OtorPaisResidencia As ClsCampoTextos
        ReadOnly Property OtorPaisResidenciaCodigo As ClsCampoTextos
        ReadOnly Property OtorParaisoFiscal As ClsCampoTextos
        ReadOnly Property OtorParcial As ClsCampoTextos
        ''' <summary>
        ''' The five Participacion accessors are separate fields, so a caller needing a title range
        ''' reads NumTituloInicial and NumTituloFinal individually.
        ''' </summary>
        ReadOnly Property OtorParticipacion As ClsCampoTextos
        ReadOnly Property OtorParticipacion_Importe As ClsCampoTextos
        ReadOnly Property OtorParticipacion_NumeroTitulos As ClsCampoTextos
        ReadOnly Property OtorParticipacion_NumTituloFinal As ClsCampoTextos
        ReadOnly Property OtorParticipacion_NumTituloInicial As ClsCampoTextos
        ReadOnly Property OtorPoder As ClsCampoTextos
        ReadOnly Property OtorPorcentaje As ClsCampoTextos
        ReadOnly Property OtorProtocolo As ClsCampoTextos
        ReadOnly Property OtorProv As ClsCampoTextos
        ReadOnly Property OtorProvinciaNacimiento As ClsCampoTextos
        ReadOnly Property OtorRegimenEconomicoMatrimonial As ClsCampoTextos
        ReadOnly Property OtorRegistro As ClsCampoTextos
        ReadOnly Property OtorRelaciondeDominio As ClsCampoTextos
        ReadOnly Property OtorRepresentacion As ClsCampoTextos
        ReadOnly Property OtorSexo As ClsCampoTextos
        ReadOnly Property OtorTelefono As ClsCampoTextos
        ReadOnly Property OtorTipoSociedad As ClsCampoTextos
        ReadOnly Property OtorTipoSociedadCodigo As ClsCampoTextos
        ReadOnly Property OtorTitular As ClsCampoTextos
        ReadOnly Property OtorTitularNuevo As ClsCampoTextos
        ReadOnly Property OtorTomoGeneral As ClsCampoTextos
        ReadOnly Property OtorTomoSeccion As ClsCampoTextos
        ReadOnly Property OtorValorNominal As ClsCampoTextos
        ReadOnly Property Part_Porcentaje As ClsCampoTextos
        ReadOnly Property Part_RelacionDominio_Codigo As ClsCampoTextos
        ReadOnly Property Part_RelacionDominio_Texto As ClsCampoTextos
        ReadOnly Property TCuerpoComp As ClsCampoTextos
        ReadOnly Property TDNI As ClsCampoTextos
        ReadOnly Property TNombre As ClsCampoTextos
        ReadOnly Property TRACuerpoComp As ClsCampoTextos
        ReadOnly Property TRADNI As ClsCampoTextos
        ReadOnly Property TRANombre As ClsCampoTextos

    End Interface

End Namespace

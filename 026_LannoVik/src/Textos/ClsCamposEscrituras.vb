' Exposes the text fields of the Escrituras set to COM clients as named properties over a
' ClsCamposTextos base built from a ClsIni. Each property returns the ClsCampoTextos found by
' passing a literal field name to CampoPorNombre. That member is overridden here purely to forward
' to the base, as are CampoPorId, NumeroCampos and GetEnumerator, so lookup rules and iteration
' order belong to the base class. ConstanteAsociada returns the C_TIPOGES member of a new
' ClsConstantesCampos. No data is cached here, so each property read repeats the base lookup.
Imports LorvaRa
Namespace Textos
    ''' <summary>
    ''' ComClass takes its COM class, interface and events identifiers from the three constants
    ''' below; altering them changes the COM identity that clients already registered against.
    ''' </summary>
    <ComClass(ClsCamposEscrituras.ClassId, ClsCamposEscrituras.InterfaceId, ClsCamposEscrituras.EventsId)> _
    Public Class ClsCamposEscrituras
        Inherits ClsCamposTextos

        Public Const ClassId As String = "97E9C5A1-8020-4194-8FA9-7491E8CBD8FC"
        Public Const InterfaceId As String = "85A0B17F-90A2-4366-B1A4-2BFCACC418DF"
        Public Const EventsId As String = "D0DE4DEB-2C89-4F26-96C3-C7067D9D571C"

        ''' <summary>
        ''' Passes the ClsIni to the base constructor, which builds and holds the fields this class
        ''' reads.
        ''' </summary>
        Public Sub New(ByVal ini As ClsIni)
            MyBase.New(ini)
        End Sub

#Region "_CampoPorNombre"

        ''' <summary>
        ''' Redeclared with Overloads Overrides so that ComClass places it in this class's COM
        ''' interface; every named property below reaches the base through this override.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property

#End Region

        ''' <summary>
        ''' The id is a Short and is forwarded without checks, so out-of-range behaviour comes from
        ''' the base.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property

        ''' <summary>
        ''' Reports the base's field count, which is independent of how many named properties this
        ''' class declares.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property

        ''' <summary>
        ''' Returns C_TIPOGES from a ClsConstantesCampos created on each read; callers comparing
        ''' ConstanteAsociada values get this member, not one named after this class.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Dim constantes As New ClsConstantesCampos()
                Return constantes.C_TIPOGES
            End Get
        End Property

        ''' <summary>
        ''' Each property below returns the field whose name is the literal string passed, so adding
        ''' a field means adding a property whose literal matches the field name exactly.
        ''' </summary>
        Public ReadOnly Property TipoDocumento() As ClsCampoTextos
            Get
                Return CampoPorNombre("TipoDocumento")
            End Get
        End Property
        Public ReadOnly Property Bases() As ClsCampoTextos
            Get
                Return CampoPorNombre("Bases")
            End Get
        End Property
        Public ReadOnly Property CodigoConcepto() As ClsCampoTextos
            Get
                Return CampoPorNombre("CodigoConcepto")
            End Get
        End Property
        Public ReadOnly Property CodigoNotario() As ClsCampoTextos
            Get
                Return CampoPorNombre("CodigoNotario")
            End Get
        End Property
        Public ReadOnly Property DocEnPreparacion() As ClsCampoTextos
            Get
                Return CampoPorNombre("DocEnPreparacion")
            End Get
        End Property
        Public ReadOnly Property Fecha() As ClsCampoTextos
            Get
                Return CampoPorNombre("Fecha")
            End Get
        End Property
        Public ReadOnly Property IVAEscritura() As ClsCampoTextos
            Get
                Return CampoPorNombre("IVAEscritura")
            End Get
        End Property
        ''' <summary>
        ''' The literal is written in upper case exactly as it stands, so renaming the property to a
        ''' mixed-case form must not change the string passed.
        ''' </summary>
        Public ReadOnly Property NOMBRECONCEPTOESCRITURA() As ClsCampoTextos
            Get
                Return CampoPorNombre("NOMBRECONCEPTOESCRITURA")
            End Get
        End Property
        Public ReadOnly Property NombreNotario() As ClsCampoTextos
            Get
                Return CampoPorNombre("NombreNotario")
            End Get
        End Property
        Public ReadOnly Property NombresAdquirentes() As ClsCampoTextos
            Get
                Return CampoPorNombre("NombresAdquirentes")
            End Get
        End Property
        Public ReadOnly Property NombresTransmitentes() As ClsCampoTextos
            Get
                Return CampoPorNombre("NombresTransmitentes")
            End Get
        End Property
        ''' <summary>
        ''' NumA and NumT are looked up by these exact short names, separately from the
        ''' NumAdquirentes and NumTransmitentes fields further down.
        ''' </summary>
        Public ReadOnly Property NumA() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumA")
            End Get
        End Property
        Public ReadOnly Property NumAdqExtranjero() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumAdqExtranjero")
            End Get
        End Property
        Public ReadOnly Property NumAdqPFiscal() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumAdqPFiscal")
            End Get
        End Property
        ''' <summary>
        ''' The Num-prefixed counts are each stored as a ClsCampoTextos text field like any other,
        ''' so their values come from the base, not from a count kept in this class.
        ''' </summary>
        Public ReadOnly Property NumAdquirentes() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumAdquirentes")
            End Get
        End Property
        Public ReadOnly Property NumeroCopiasAutorizadas() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumeroCopiasAutorizadas")
            End Get
        End Property
        Public ReadOnly Property NumeroCopiasSimples() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumeroCopiasSimples")
            End Get
        End Property
        Public ReadOnly Property NumeroInmueblesTotales() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumeroInmueblesTotales")
            End Get
        End Property
        Public ReadOnly Property NumeroObjetos() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumeroObjetos")
            End Get
        End Property
        Public ReadOnly Property NumeroPeticion() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumeroPeticion")
            End Get
        End Property
        Public ReadOnly Property NumeroProtocolo() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumeroProtocolo")
            End Get
        End Property
        Public ReadOnly Property NumOtorgantes() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumOtorgantes")
            End Get
        End Property
        Public ReadOnly Property NumT() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumT")
            End Get
        End Property
        Public ReadOnly Property NumTraExtranjero() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumTraExtranjero")
            End Get
        End Property
        Public ReadOnly Property NumTransmitentes() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumTransmitentes")
            End Get
        End Property
        Public ReadOnly Property NumTraPFiscal() As ClsCampoTextos
            Get
                Return CampoPorNombre("NumTraPFiscal")
            End Get
        End Property
        Public ReadOnly Property Oficial() As ClsCampoTextos
            Get
                Return CampoPorNombre("Oficial")
            End Get
        End Property
        Public ReadOnly Property PresFax() As ClsCampoTextos
            Get
                Return CampoPorNombre("PresFax")
            End Get
        End Property
        ''' <summary>
        ''' SexoA, SexoAdquirentes, SexoOtorgantes, SexoT and SexoTransmitentes are distinct
        ''' literals, each resolved independently with no link between them.
        ''' </summary>
        Public ReadOnly Property SexoA() As ClsCampoTextos
            Get
                Return CampoPorNombre("SexoA")
            End Get
        End Property
        Public ReadOnly Property SexoAdquirentes() As ClsCampoTextos
            Get
                Return CampoPorNombre("SexoAdquirentes")
            End Get
        End Property
        Public ReadOnly Property SexoOtorgantes() As ClsCampoTextos
            Get
                Return CampoPorNombre("SexoOtorgantes")
            End Get
        End Property
        Public ReadOnly Property SexoT() As ClsCampoTextos
            Get
                Return CampoPorNombre("SexoT")
            End Get
        End Property
        Public ReadOnly Property SexoTransmitentes() As ClsCampoTextos
            Get
                Return CampoPorNombre("SexoTransmitentes")
            End Get
        End Property
        Public ReadOnly Property Signado() As ClsCampoTextos
            Get
                Return CampoPorNombre("Signado")
            End Get
        End Property
        ''' <summary>
        ''' The Sustituto, SustitutoMotivo, SustitutoSexo, SustitutoSignado, CiudadSustituto and
        ''' CodigoNotarioSustituto properties share no logic; each is a separate name lookup.
        ''' </summary>
        Public ReadOnly Property Sustituto() As ClsCampoTextos
            Get
                Return CampoPorNombre("Sustituto")
            End Get
        End Property
        Public ReadOnly Property SustitutoMotivo() As ClsCampoTextos
            Get
                Return CampoPorNombre("SustitutoMotivo")
            End Get
        End Property
        Public ReadOnly Property SustitutoSexo() As ClsCampoTextos
            Get
                Return CampoPorNombre("SustitutoSexo")
            End Get
        End Property
        Public ReadOnly Property SustitutoSignado() As ClsCampoTextos
            Get
                Return CampoPorNombre("SustitutoSignado")
            End Get
        End Property
        Public ReadOnly Property CiudadSustituto() As ClsCampoTextos
            Get
                Return CampoPorNombre("CiudadSustituto")
            End Get
        End Property
        Public ReadOnly Property CodigoNotarioSustituto() As ClsCampoTextos
            Get
                Return CampoPorNombre("CodigoNotarioSustituto")
            End Get
        End Property
        ''' <summary>
        ''' Tasa, TipoConcepto, TotalEscritura and TotalImpuestos return text fields; any numeric
        ''' handling of their contents happens outside this class.
        ''' </summary>
        Public ReadOnly Property Tasa() As ClsCampoTextos
            Get
                Return CampoPorNombre("Tasa")
            End Get
        End Property
        Public ReadOnly Property TipoConcepto() As ClsCampoTextos
            Get
                Return CampoPorNombre("TipoConcepto")
            End Get
        End Property
        Public ReadOnly Property TotalEscritura() As ClsCampoTextos
            Get
                Return CampoPorNombre("TotalEscritura")
            End Get
        End Property
        Public ReadOnly Property TotalImpuestos() As ClsCampoTextos
            Get
                Return CampoPorNombre("TotalImpuestos")
            End Get
        End Property
        ''' <summary>
        ''' Idioma is looked up by name like the rest; it has no special handling here.
        ''' </summary>
        Public ReadOnly Property Idioma() As ClsCampoTextos
            Get
                Return CampoPorNombre("Idioma")
            End Get
        End Property

        ''' <summary>
        ''' Returns the base's non-generic enumerator, so For Each callers receive Object items to
        ''' cast to ClsCampoTextos.
        ''' </summary>
        Public Overloads Overrides Function GetEnumerator() As IEnumerator

            Return MyBase.GetEnumerator()

        End Function

    End Class

End Namespace

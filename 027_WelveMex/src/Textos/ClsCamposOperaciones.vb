Option Strict On
Option Explicit On
Imports IWelveMex.Textos

Namespace Textos
''' <summary>
''' Field collection of operations (OPER.ini): each property is the field of its name in the file.
''' </summary>
<ComClass()> _
Public Class ClsCamposOperaciones
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposOperaciones

    ''' <summary>
    ''' This class keeps no state of its own. The link and the ini go straight to ClsCamposTextos,
    ''' and the fields reached below are the ones the base builds from these two.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Shadows hides the base member only when the object is seen as ClsCamposOperaciones or
    ''' through the interface. Both accessors forward to MyBase, so a caller holding the base type
    ''' reads and writes the same stored flag.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposOperaciones.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' This uses Overrides rather than Shadows, so a call made through the base type also lands
    ''' here. The named field properties below all call this override, so a change to the lookup
    ''' here changes every one of them at once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' The id is a Short. In code compiled with Option Strict On, an Integer id must be converted
    ''' explicitly before the call.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' The count comes from the base unchanged. Nothing in this class adds fields to it or removes
    ''' any.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposOperaciones.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Each call builds a new ClsConstantesCampos and keeps only its C_TIPOOPE value. Nothing is
    ''' cached, so the result is whatever that member returns at the time of the call.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposOperaciones.ConstanteAsociada
        Get
            Return (New ClsConstantesCampos).C_TIPOOPE
        End Get
    End Property

#Region "Campos de la Clase"
    ''' <summary>
    ''' Each property in this region passes a literal name to CampoPorNombre, and that text must
    ''' match the field name held by the base exactly as spelled. Renaming a property leaves its
    ''' lookup alone, but editing its string changes which field comes back.
    ''' </summary>
    Public ReadOnly Property Autorizadas() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Autorizadas
        Get
            Return CampoPorNombre("Autorizadas")
        End Get
    End Property
    Public ReadOnly Property Base() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Base
        Get
            Return CampoPorNombre("Base")
        End Get
    End Property
    Public ReadOnly Property BaseMutualista() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.BaseMutualista
        Get
            Return CampoPorNombre("BaseMutualista")
        End Get
    End Property
    Public ReadOnly Property Cedulas() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Cedulas
        Get
            Return CampoPorNombre("Cedulas")
        End Get
    End Property
    Public ReadOnly Property CodigoCategoria() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.CodigoCategoria
        Get
            Return CampoPorNombre("CodigoCategoria")
        End Get
    End Property
    Public ReadOnly Property CodigoCategoriaCodigoConcepto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.CodigoCategoriaCodigoConcepto
        Get
            Return CampoPorNombre("CodigoCategoriaCodigoConcepto")
        End Get
    End Property
    Public ReadOnly Property CodigoConcepto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.CodigoConcepto
        Get
            Return CampoPorNombre("CodigoConcepto")
        End Get
    End Property
    ''' <summary>
    ''' Coefi_copi, Coefi_copi_Simple, Coefi_folio and Coefic are four separate lookups. Each one
    ''' passes its own full name, so editing one string leaves the others untouched.
    ''' </summary>
    Public ReadOnly Property Coefi_copi() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Coefi_copi
        Get
            Return CampoPorNombre("Coefi_copi")
        End Get
    End Property
    Public ReadOnly Property Coefi_copi_Simple() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Coefi_copi_Simple
        Get
            Return CampoPorNombre("Coefi_copi_Simple")
        End Get
    End Property
    Public ReadOnly Property Coefi_folio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Coefi_folio
        Get
            Return CampoPorNombre("Coefi_folio")
        End Get
    End Property
    Public ReadOnly Property Coefic() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Coefic
        Get
            Return CampoPorNombre("Coefic")
        End Get
    End Property
    Public ReadOnly Property Diligencias() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Diligencias
        Get
            Return CampoPorNombre("Diligencias")
        End Get
    End Property
    Public ReadOnly Property Fijo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Fijo
        Get
            Return CampoPorNombre("Fijo")
        End Get
    End Property
    ''' <summary>
    ''' The underscore is part of the lookup text, so Folios_Descontar is looked up exactly in that
    ''' form.
    ''' </summary>
    Public ReadOnly Property Folios_Descontar() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Folios_Descontar
        Get
            Return CampoPorNombre("Folios_Descontar")
        End Get
    End Property
    Public ReadOnly Property FormaDePago() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.FormaDePago
        Get
            Return CampoPorNombre("FormaDePago")
        End Get
    End Property
    Public ReadOnly Property Grupo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Grupo
        Get
            Return CampoPorNombre("Grupo")
        End Get
    End Property
    ''' <summary>
    ''' The field is looked up under Instrument exactly as written here.
    ''' </summary>
    Public ReadOnly Property Instrument() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Instrument
        Get
            Return CampoPorNombre("Instrument")
        End Get
    End Property
    Public ReadOnly Property NombreConcepto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.NombreConcepto
        Get
            Return CampoPorNombre("NombreConcepto")
        End Get
    End Property
    Public ReadOnly Property NombreEscritura() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.NombreEscritura
        Get
            Return CampoPorNombre("NombreEscritura")
        End Get
    End Property
    Public ReadOnly Property Notas() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Notas
        Get
            Return CampoPorNombre("Notas")
        End Get
    End Property
    Public ReadOnly Property NumeroInmuebles() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.NumeroInmuebles
        Get
            Return CampoPorNombre("NumeroInmuebles")
        End Get
    End Property
    Public ReadOnly Property NumeroObjetos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.NumeroObjetos
        Get
            Return CampoPorNombre("NumeroObjetos")
        End Get
    End Property
    ''' <summary>
    ''' NumM038 and TipoM038 differ only in their prefix. Keep the two strings distinct when
    ''' editing, or both properties would return the same field.
    ''' </summary>
    Public ReadOnly Property NumM038() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.NumM038
        Get
            Return CampoPorNombre("NumM038")
        End Get
    End Property
    Public ReadOnly Property Parte() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Parte
        Get
            Return CampoPorNombre("Parte")
        End Get
    End Property
    Public ReadOnly Property RutaModelos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.RutaModelos
        Get
            Return CampoPorNombre("RutaModelos")
        End Get
    End Property
    Public ReadOnly Property Simples() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Simples
        Get
            Return CampoPorNombre("Simples")
        End Get
    End Property
    Public ReadOnly Property Testimonios() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Testimonios
        Get
            Return CampoPorNombre("Testimonios")
        End Get
    End Property
    ''' <summary>
    ''' Tipo_Iva keeps its underscore, while TipoMutualidad and TipoM038 nearby do not. Each string
    ''' has to match its own field name as it stands.
    ''' </summary>
    Public ReadOnly Property Tipo_Iva() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Tipo_Iva
        Get
            Return CampoPorNombre("Tipo_Iva")
        End Get
    End Property
    Public ReadOnly Property TipoM038() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.TipoM038
        Get
            Return CampoPorNombre("TipoM038")
        End Get
    End Property
    Public ReadOnly Property TipoMutualidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.TipoMutualidad
        Get
            Return CampoPorNombre("TipoMutualidad")
        End Get
    End Property
    ''' <summary>
    ''' Tramitente is passed to the lookup with this exact spelling. Any other spelling would ask
    ''' the base for a different field name.
    ''' </summary>
    Public ReadOnly Property Tramitente() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposOperaciones.Tramitente
        Get
            Return CampoPorNombre("Tramitente")
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Shadows replaces the base GetEnumerator for callers typed as this class or the interface,
    ''' but it still hands back the base enumerator. Iteration therefore sees the same fields, in
    ''' the same order, as the base produces. Items come out typed as Object because this
    ''' IEnumerator is non-generic.
    ''' </summary>
    Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposOperaciones.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

End Class
End Namespace

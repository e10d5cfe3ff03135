' Exposes to COM the largest of the text-field collections, with dozens of named properties, over
' ClsCamposTextos. The ClsIni given to New goes straight to the base, which owns the fields; this
' class holds no data. The overridden members forward unchanged, and each typed property sends its
' literal name through Me.CampoPorNombre to the base lookup. ConstanteAsociada returns C_TIPOGES,
' and the surrounding program can tell this collection apart from the CompVent (C_TIPOCOM) and
' DecHer (C_TIPOHER) ones by that value.
Imports System.Runtime.InteropServices
Imports LorvaRa

Namespace Textos
''' <summary>
''' The class, interface and events GUIDs declared below are read by the ComClass attribute at
''' compile time. They must be compile-time constants and unique across the three collection
''' classes.
''' </summary>
<ComClass(ClsCamposEscrituras.ClassId, ClsCamposEscrituras.InterfaceId, ClsCamposEscrituras.EventsId)>
Public Class ClsCamposEscrituras
    Inherits ClsCamposTextos

#Region "Implementación de etiquetas COM Visible"

    ''' <summary>
    ''' These values form the registration identity seen by COM clients. Editing any one of them
    ''' makes existing registrations point at a class that no longer exists.
    ''' </summary>
    Public Const ClassId As String = "997477c4-22b9-4f6f-baee-78c33d7a2e3b"
    Public Const InterfaceId As String = "b7035c08-eb80-4ec9-9f75-28f4a3a3006d"
    Public Const EventsId As String = "f4efa662-7323-4a30-8cbd-8cff810b5cd5"

#End Region

#Region "Propiedades y métodos COM Visible"

    ''' <summary>
    ''' The ini object is not validated here. Whatever checks apply happen in the base constructor.
    ''' </summary>
    Public Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)
    End Sub

    ''' <summary>
    ''' The id type is Short, so ids passed from COM are limited to the Short range before the base
    ''' sees them.
    ''' </summary>
    <DispId(2)> _
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' Routing every named property through this overridable member keeps a single point where
    ''' lookup by name could be changed.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The count is the base's, not the number of typed properties declared in this class.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' The C_TIPOGES member of a newly created ClsConstantesCampos is returned. The value is never
    ''' stored, so each read builds a new constants object.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Dim constCampos As New ClsConstantesCampos

            Return constCampos.C_TIPOGES

        End Get
    End Property

    ''' <summary>
    ''' Every property from here on has the same shape. The property name and the string literal are
    ''' written identically, for example TipoDocumento becomes CampoPorNombre("TipoDocumento").
    ''' </summary>
    Public ReadOnly Property TipoDocumento() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoDocumento")
        End Get
    End Property

    Public ReadOnly Property Bases() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Bases")
        End Get
    End Property

    Public ReadOnly Property CodigoConcepto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoConcepto")
        End Get
    End Property

    Public ReadOnly Property CodigoNotario() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoNotario")
        End Get
    End Property

    Public ReadOnly Property DocEnPreparacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("DocEnPreparacion")
        End Get
    End Property

    Public ReadOnly Property Fecha() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Fecha")
        End Get
    End Property

    Public ReadOnly Property IVAEscritura() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("IVAEscritura")
        End Get
    End Property

    ''' <summary>
    ''' The all-uppercase literal is passed as written. Whether it matches a stored name with
    ''' different casing depends on how the base compares names.
    ''' </summary>
    Public ReadOnly Property NOMBRECONCEPTOESCRITURA() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NOMBRECONCEPTOESCRITURA")
        End Get
    End Property

    Public ReadOnly Property NombreNotario() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombreNotario")
        End Get
    End Property

    Public ReadOnly Property NombresAdquirentes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombresAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NombresTransmitentes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NombresTransmitentes")
        End Get
    End Property

    ''' <summary>
    ''' NumA and NumT, like SexoA and SexoT, are separate fields from NumAdquirentes and
    ''' NumTransmitentes. Each is looked up under its own name.
    ''' </summary>
    Public ReadOnly Property NumA() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumA")
        End Get
    End Property

    Public ReadOnly Property NumAdqExtranjero() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumAdqExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumAdqPFiscal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumAdqPFiscal")
        End Get
    End Property

    ''' <summary>
    ''' The count-like fields come back as ClsCampoTextos, not as numbers. Callers convert them as
    ''' needed.
    ''' </summary>
    Public ReadOnly Property NumAdquirentes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumAdquirentes")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasAutorizadas() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroCopiasAutorizadas")
        End Get
    End Property

    Public ReadOnly Property NumeroCopiasSimples() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroCopiasSimples")
        End Get
    End Property

    Public ReadOnly Property NumeroInmueblesTotales() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroInmueblesTotales")
        End Get
    End Property

    Public ReadOnly Property NumeroObjetos() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroObjetos")
        End Get
    End Property

    Public ReadOnly Property NumeroPeticion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroPeticion")
        End Get
    End Property

    Public ReadOnly Property NumeroProtocolo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumeroProtocolo")
        End Get
    End Property

    Public ReadOnly Property NumOtorgantes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumOtorgantes")
        End Get
    End Property

    ''' <summary>
    ''' NumT is an independent lookup. Reading it does not touch NumTransmitentes or the Extranjero
    ''' and PFiscal variants.
    ''' </summary>
    Public ReadOnly Property NumT() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumT")
        End Get
    End Property

    Public ReadOnly Property NumTraExtranjero() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumTraExtranjero")
        End Get
    End Property

    Public ReadOnly Property NumTransmitentes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumTransmitentes")
        End Get
    End Property

    Public ReadOnly Property NumTraPFiscal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("NumTraPFiscal")
        End Get
    End Property

    Public ReadOnly Property Oficial() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Oficial")
        End Get
    End Property

    Public ReadOnly Property PresFax() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PresFax")
        End Get
    End Property

    ''' <summary>
    ''' The sex fields are separate entries for A, Adquirentes, Otorgantes, T and Transmitentes.
    ''' Each needs its own exact literal.
    ''' </summary>
    Public ReadOnly Property SexoA() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoA")
        End Get
    End Property

    Public ReadOnly Property SexoAdquirentes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoAdquirentes")
        End Get
    End Property

    Public ReadOnly Property SexoOtorgantes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoOtorgantes")
        End Get
    End Property

    Public ReadOnly Property SexoT() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoT")
        End Get
    End Property

    Public ReadOnly Property SexoTransmitentes() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SexoTransmitentes")
        End Get
    End Property

    Public ReadOnly Property Signado() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Signado")
        End Get
    End Property

    ''' <summary>
    ''' The Sustituto group spans Sustituto, SustitutoMotivo, SustitutoSexo, SustitutoSignado,
    ''' CiudadSustituto and CodigoNotarioSustituto. Declaration order has no effect on lookup, which
    ''' goes only by the string.
    ''' </summary>
    Public ReadOnly Property Sustituto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Sustituto")
        End Get
    End Property

    Public ReadOnly Property SustitutoMotivo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SustitutoMotivo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSexo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SustitutoSexo")
        End Get
    End Property

    Public ReadOnly Property SustitutoSignado() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("SustitutoSignado")
        End Get
    End Property

    ''' <summary>
    ''' This literal and the one in CodigoNotarioSustituto put the word Sustituto last, unlike the
    ''' group above. The exact spelling must still match the stored field name.
    ''' </summary>
    Public ReadOnly Property CiudadSustituto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CiudadSustituto")
        End Get
    End Property

    Public ReadOnly Property CodigoNotarioSustituto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("CodigoNotarioSustituto")
        End Get
    End Property

    ''' <summary>
    ''' Tasa, TotalEscritura and TotalImpuestos are returned as text fields. Any arithmetic on them
    ''' happens outside this class.
    ''' </summary>
    Public ReadOnly Property Tasa() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Tasa")
        End Get
    End Property

    Public ReadOnly Property TipoConcepto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TipoConcepto")
        End Get
    End Property

    Public ReadOnly Property TotalEscritura() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TotalEscritura")
        End Get
    End Property

    Public ReadOnly Property TotalImpuestos() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("TotalImpuestos")
        End Get
    End Property

    ''' <summary>
    ''' Idioma follows the same lookup as the rest. Adding a new field means adding a property of
    ''' this shape with the exact stored name.
    ''' </summary>
    Public ReadOnly Property Idioma() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Idioma")
        End Get
    End Property

    ''' <summary>
    ''' Dispatch id -4 is the COM enumerator id, so For Each in a late-bound client walks every
    ''' field held by the base, including ones with no typed property here.
    ''' </summary>
    <DispId(-4)> _
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator()
    End Function

#End Region

End Class
End Namespace

' Gives typed access to the configured text fields for operations. Named properties pass fixed key
' strings to CampoPorNombre, and that lookup, CampoPorId, NumeroCampos and enumeration all defer
' to ClsCamposTextos. The one value this class supplies itself is ConstanteAsociada, which returns
' the operation-type constant C_TIPOOPE. The instance is created from a ClsIni handed unchanged to
' the base constructor, so the fields it can return are those the base loads from that source. It
' is published to COM through ComClass.
Option Explicit On

Imports System.Collections
Imports DalneRel

Namespace Textos
''' <summary>Campos configurados para operaciones</summary>
<ComClass(ClsCamposOperaciones.ClassId, ClsCamposOperaciones.InterfaceId, ClsCamposOperaciones.EventsId)> _
Public Class ClsCamposOperaciones
        Inherits ClsCamposTextos

        ''' <summary>
        ''' Identify the class, its default interface and its event interface to COM. They must
        ''' differ from every other ComClass in the project, including the objects collection, and
        ''' stay fixed once clients have registered against them.
        ''' </summary>
        Public Const ClassId As String = "8bbf513c-edaa-4323-8d27-08313c0184ee"
        Public Const InterfaceId As String = "6115b805-73d7-403b-a1b3-bef62486d03a"
        Public Const EventsId As String = "92811b5f-d0e7-402b-9699-a88e666ac7a1"

        ''' <summary>
        ''' Only chains to the base constructor. The ini decides which operation fields exist, so
        ''' every property below depends on that configuration having been loaded by the base.
        ''' </summary>
        Public Sub New(ByVal ini As ClsIni)
            MyBase.New(ini)
        End Sub

#Region "Propiedades"

        ''' <summary>
        ''' Forwards unchanged to the base. The named properties below reach it through Me, so
        ''' overriding it again in a subclass would alter how all of them resolve.
        ''' </summary>
        Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) _
        As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property

        ''' <summary>
        ''' Numeric access to the same fields. Nothing in this class uses it; the named properties
        ''' go by key.
        ''' </summary>
        Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property

        ''' <summary>
        ''' Passes the base count through. The number of properties declared below plays no part in
        ''' it.
        ''' </summary>
        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property

        ''' <summary>
        ''' Creates a fresh ClsConstantesCampos on each read and returns C_TIPOOPE. This member,
        ''' together with the field set the base loads, is what makes this collection represent
        ''' operations rather than objects.
        ''' </summary>
        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Dim objConst As New ClsConstantesCampos
                Return objConst.C_TIPOOPE
            End Get
        End Property

        ''' <summary>
        ''' From here on, each property returns the field whose key is its string literal. The
        ''' literal is what matters: renaming the property is harmless, while changing the string
        ''' points it at a different configured field, or at whatever the base yields for an unknown
        ''' key.
        ''' </summary>
        Public ReadOnly Property Autorizadas() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Autorizadas")
            End Get
        End Property
        
        Public ReadOnly Property Base() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Base")
            End Get
        End Property
        
        Public ReadOnly Property BaseMutualista() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("BaseMutualista")
            End Get
        End Property
        
        Public ReadOnly Property Cedulas() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Cedulas")
            End Get
        End Property
        
        Public ReadOnly Property CodigoCategoria() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodigoCategoria")
            End Get
        End Property
        
        Public ReadOnly Property CodigoCategoriaCodigoConcepto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodigoCategoriaCodigoConcepto")
            End Get
        End Property
        
        Public ReadOnly Property CodigoConcepto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodigoConcepto")
            End Get
        End Property
        
        ''' <summary>
        ''' This key and the neighbouring Coefi_copi_Simple and Coefi_folio keep their underscores
        ''' in the literal. A new property for a similar field must reproduce the configured key
        ''' character for character.
        ''' </summary>
        Public ReadOnly Property Coefi_copi() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Coefi_copi")
            End Get
        End Property
        
        Public ReadOnly Property Coefi_copi_Simple() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Coefi_copi_Simple")
            End Get
        End Property
        
        Public ReadOnly Property Coefi_folio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Coefi_folio")
            End Get
        End Property
        
        Public ReadOnly Property Coefic() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Coefic")
            End Get
        End Property
        
        Public ReadOnly Property Diligencias() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Diligencias")
            End Get
        End Property
        
        Public ReadOnly Property Fijo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Fijo")
            End Get
        End Property
        
        Public ReadOnly Property Folios_Descontar() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Folios_Descontar")
            End Get
        End Property
        
        Public ReadOnly Property FormaDePago() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("FormaDePago")
            End Get
        End Property
        
        Public ReadOnly Property Grupo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Grupo")
            End Get
        End Property
        
        Public ReadOnly Property Instrument() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Instrument")
            End Get
        End Property
        
        Public ReadOnly Property NombreConcepto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NombreConcepto")
            End Get
        End Property
        
        Public ReadOnly Property NombreEscritura() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NombreEscritura")
            End Get
        End Property
        
        Public ReadOnly Property Notas() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Notas")
            End Get
        End Property
        
        Public ReadOnly Property NumeroInmuebles() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NumeroInmuebles")
            End Get
        End Property
        
        Public ReadOnly Property NumeroObjetos() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NumeroObjetos")
            End Get
        End Property
        
        ''' <summary>
        ''' NumM038 and TipoM038 further down are separate keys. Each resolves independently through
        ''' CampoPorNombre, with no link between them in this class.
        ''' </summary>
        Public ReadOnly Property NumM038() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NumM038")
            End Get
        End Property
        
        Public ReadOnly Property Parte() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Parte")
            End Get
        End Property
        
        Public ReadOnly Property RutaModelos() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("RutaModelos")
            End Get
        End Property
        
        Public ReadOnly Property Simples() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Simples")
            End Get
        End Property
        
        Public ReadOnly Property Testimonios() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Testimonios")
            End Get
        End Property
        
        Public ReadOnly Property Tipo_Iva() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Tipo_Iva")
            End Get
        End Property
        
        Public ReadOnly Property TipoM038() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TipoM038")
            End Get
        End Property
        
        Public ReadOnly Property TipoMutualidad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TipoMutualidad")
            End Get
        End Property
        
        Public ReadOnly Property Tramitente() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Tramitente")
            End Get
        End Property
        
#End Region

        ''' <summary>
        ''' Forwards to the base enumerator so For Each can walk the loaded operation fields. No
        ''' property here holds its own copy, so iteration and the named properties read the same
        ''' base data.
        ''' </summary>
        Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
            Return MyBase.GetEnumerator
        End Function


End Class
End Namespace

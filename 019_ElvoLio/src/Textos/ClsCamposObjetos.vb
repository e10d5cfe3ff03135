' Gives typed access to the configured text fields for objects. Each named property fetches one
' field by passing a fixed key string to CampoPorNombre, and that lookup, CampoPorId, NumeroCampos
' and the enumerator all hand their work to ClsCamposTextos unchanged. The one value this class
' supplies itself is ConstanteAsociada, which returns the object-type constant. The instance is
' built from a ClsIni passed straight to the base constructor, so every lookup here sees whatever
' field set the base loads from it. The ComClass attribute and its three identifiers expose the
' class to COM clients.
Option Explicit On

Imports System.Collections
Imports DalneRel

Namespace Textos
''' <summary>Campos configurados para objetos</summary>
<ComClass(ClsCamposObjetos.ClassId, ClsCamposObjetos.InterfaceId, ClsCamposObjetos.EventsId)> _
Public Class ClsCamposObjetos
        Inherits ClsCamposTextos

        ''' <summary>
        ''' These three GUIDs identify the class, its default interface and its event interface to
        ''' COM. Registered clients bind to these exact values, so each must stay unique to this
        ''' class and unchanged once clients depend on it.
        ''' </summary>
        Public Const ClassId As String = "dd627e8d-6c63-474b-8792-f4e590ed9f7e"
        Public Const InterfaceId As String = "9dbd5e31-17cc-4dd7-821e-f1f1c2b68b53"
        Public Const EventsId As String = "84867ee3-325a-406e-82e2-82b87cb430e9"

        ''' <summary>
        ''' Does nothing of its own. All field setup happens in the ClsCamposTextos constructor with
        ''' this ini, so the fields the properties below can return depend entirely on that
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal ini As ClsIni)
            MyBase.New(ini)
        End Sub

#Region "Propiedades"

        ''' <summary>
        ''' Overrides only to forward to the base. The named properties below call it through Me, so
        ''' a further subclass that overrides it would change how every one of them resolves.
        ''' </summary>
        Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) _
        As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get
        End Property

        ''' <summary>
        ''' Forwards a lookup by numeric id to the base. None of the named properties in this class
        ''' use it; they all go by key string.
        ''' </summary>
        Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property

        ''' <summary>
        ''' Returns the base count unchanged. No property here adds to or filters the set, so the
        ''' number reflects what the base loaded, not how many named properties are declared below.
        ''' </summary>
        Public Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property

        ''' <summary>
        ''' Builds a new ClsConstantesCampos on every read and returns its C_TIPOOBJ member. This is
        ''' the one value that sets this collection apart from its sibling for operations, which
        ''' returns C_TIPOOPE instead.
        ''' </summary>
        Public Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Dim objConst As New ClsConstantesCampos
                Return objConst.C_TIPOOBJ
            End Get
        End Property

        ''' <summary>
        ''' Each property from here on is a fixed-key shortcut. The string literal, not the property
        ''' name, is what reaches CampoPorNombre, so renaming a property leaves the lookup alone,
        ''' but editing a literal changes which configured field comes back. For a key the
        ''' configuration lacks, the result is whatever the base lookup yields.
        ''' </summary>
        Public ReadOnly Property Aj() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Aj")
            End Get
        End Property
        
        Public ReadOnly Property Barrio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Barrio")
            End Get
        End Property
        
        Public ReadOnly Property C50() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("C50")
            End Get
        End Property
        
        Public ReadOnly Property Calle() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Calle")
            End Get
        End Property
        
        Public ReadOnly Property Ciudad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Ciudad")
            End Get
        End Property
        
        Public ReadOnly Property Clave() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Clave")
            End Get
        End Property
        
        ''' <summary>
        ''' Keys on the same subject do not share one word order; compare ExencionDescripcion
        ''' further down. A new key has to be written exactly as the configured field name, not
        ''' patterned on its neighbours.
        ''' </summary>
        Public ReadOnly Property CodigoExencion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodigoExencion")
            End Get
        End Property
        
        Public ReadOnly Property CodigoFiscalidad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodigoFiscalidad")
            End Get
        End Property
        
        Public ReadOnly Property CodigoObjeto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodigoObjeto")
            End Get
        End Property
        
        Public ReadOnly Property CodigoPostal() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodigoPostal")
            End Get
        End Property
        
        Public ReadOnly Property CodTipoInformacionCatastral() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("CodTipoInformacionCatastral")
            End Get
        End Property
        
        Public ReadOnly Property Descripcion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Descripcion")
            End Get
        End Property
        
        Public ReadOnly Property DescripcionObjetosFiscalidad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("DescripcionObjetosFiscalidad")
            End Get
        End Property
        
        Public ReadOnly Property ExencionDescripcion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ExencionDescripcion")
            End Get
        End Property
        
        Public ReadOnly Property FincaRegistral() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("FincaRegistral")
            End Get
        End Property
        
        Public ReadOnly Property FolioInscripcion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("FolioInscripcion")
            End Get
        End Property
        
        Public ReadOnly Property InformacionRegistral() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("InformacionRegistral")
            End Get
        End Property
        
        Public ReadOnly Property Inscripcion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Inscripcion")
            End Get
        End Property
        
        Public ReadOnly Property Iva() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Iva")
            End Get
        End Property
        
        Public ReadOnly Property Libro() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Libro")
            End Get
        End Property
        
        Public ReadOnly Property NombreObjeto() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NombreObjeto")
            End Get
        End Property
        
        Public ReadOnly Property NumeroFijo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NumeroFijo")
            End Get
        End Property
        
        Public ReadOnly Property NumeroFinca() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("NumeroFinca")
            End Get
        End Property
        
        Public ReadOnly Property Os() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Os")
            End Get
        End Property
        
        Public ReadOnly Property Plusvalia() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Plusvalia")
            End Get
        End Property
        
        Public ReadOnly Property Precio() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Precio")
            End Get
        End Property
        
        Public ReadOnly Property PrecioSumaObjetosFiscalidad() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("PrecioSumaObjetosFiscalidad")
            End Get
        End Property
        
        Public ReadOnly Property PresentacionFax() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("PresentacionFax")
            End Get
        End Property
        
        Public ReadOnly Property Provincia() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Provincia")
            End Get
        End Property
        
        Public ReadOnly Property ReferenciaCatastral() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ReferenciaCatastral")
            End Get
        End Property
        
        Public ReadOnly Property RegimenEspecial() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("RegimenEspecial")
            End Get
        End Property
        
        Public ReadOnly Property Registro() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Registro")
            End Get
        End Property
        
        Public ReadOnly Property Seccion() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Seccion")
            End Get
        End Property
        
        Public ReadOnly Property Superficie() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Superficie")
            End Get
        End Property
        
        Public ReadOnly Property TelefonoRegistro() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TelefonoRegistro")
            End Get
        End Property
        
        Public ReadOnly Property TipoInformacionCatastral() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("TipoInformacionCatastral")
            End Get
        End Property
        
        Public ReadOnly Property Tomo() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Tomo")
            End Get
        End Property
        
        Public ReadOnly Property Tp() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("Tp")
            End Get
        End Property
        
        Public ReadOnly Property ValorCatastral() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ValorCatastral")
            End Get
        End Property

        ''' <summary>
        ''' Sits after ValorCatastral, outside the alphabetical run of the other properties.
        ''' Declaration order has no effect, since each property resolves by its key alone.
        ''' </summary>
        Public ReadOnly Property ReferenciaCatastralNumero() As ClsCampoTextos
            Get
                Return Me.CampoPorNombre("ReferenciaCatastralNumero")
            End Get
        End Property
        

#End Region

        ''' <summary>
        ''' Forwards to the base enumerator so For Each can walk the loaded fields. No property here
        ''' caches a result, so iterating and reading a named property both reach the same base
        ''' data.
        ''' </summary>
        Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
            Return MyBase.GetEnumerator
        End Function


End Class
End Namespace

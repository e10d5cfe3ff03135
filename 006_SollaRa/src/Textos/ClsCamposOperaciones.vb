' Exposes the fields of one text group to .NET and COM callers as named, read-only properties.
' Each property asks the inherited ClsCamposTextos lookup for the field with a fixed name. The
' lookup, id access, count and enumeration members are overridden only to forward to the base
' class, so the base behavior stands behind the ISollaRa.Textos.ClsCamposOperaciones interface
' through Implements clauses. The class holds no state of its own: everything comes from the
' ClsEnlaceLorvivex and ClsIni objects handed to the base constructor. ConstanteAsociada is the
' one member whose value is chosen here, and it returns C_TIPOOPE.
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos
''' <summary>
''' ComClass registers the class for COM, using the three constants below as its class, interface
''' and events identities. The attribute needs compile-time values, which is why they are declared
''' Const.
''' </summary>
<ComClass(ClsCamposOperaciones.ClassId, ClsCamposOperaciones.InterfaceId, ClsCamposOperaciones.EventsId)>
Public Class ClsCamposOperaciones
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposOperaciones


#Region "COM GUIDs"
    ''' <summary>
    ''' COM clients bind to these GUIDs once the assembly is registered. Changing any of them stops
    ''' existing clients from finding the class or its interface, and they must differ from those of
    ''' every other COM class, such as ClsCamposOtorgantes.
    ''' </summary>
    Public Const ClassId As String = "CA915454-921B-44FB-9940-529F2A9EBDEF"
    Public Const InterfaceId As String = "BD706D48-3AE8-46B4-AE5E-16B01A34B908"
    Public Const EventsId As String = "20924719-B014-401A-857E-9CF6ACC436B1"
#End Region
    ''' <summary>
    ''' The class has no parameterless constructor, so COM activation cannot create it and instances
    ''' come from managed code that holds both objects. Both are passed unchanged to the base
    ''' constructor, and this class keeps no copy.
    ''' </summary>
    Sub New(en As ClsEnlaceLorvivex, ini As ClsIni)
        MyBase.New(en, ini)
    End Sub
    ''' <summary>
    ''' Overridden only to carry the Implements clause, while the base lookup does the work. Every
    ''' named property below calls this member, so a change here alters all of them at once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' Lookup by numeric id is forwarded in the same way. The base class decides which ids are
    ''' valid and what comes back for an unknown one.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' Reports the base's count, which depends on the fields the base holds and not on how many
    ''' named properties this class declares.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements ISollaRa.Textos.ClsCamposOperaciones.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is built on every read and only its C_TIPOOPE member is used. This
    ''' constant is what sets this class apart from ClsCamposOtorgantes, which returns C_TIPOOTO.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposOperaciones.ConstanteAsociada
        Get
            Dim constantes As New ClsConstantesCampos
            Return constantes.C_TIPOOPE
        End Get
    End Property
    ''' <summary>
    ''' Each named property below does a fresh by-name lookup on every read, and nothing is cached
    ''' here. The string literal is the key, not the property name, so renaming a property keeps its
    ''' behavior while editing the literal changes which field is returned.
    ''' </summary>
    Public ReadOnly Property Autorizadas() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Autorizadas
        Get
            Return CampoPorNombre("Autorizadas")
        End Get
    End Property
    Public ReadOnly Property [Base]() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Base
        Get
            Return CampoPorNombre("Base")
        End Get
    End Property
    Public ReadOnly Property BaseMutualista() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.BaseMutualista
        Get
            Return CampoPorNombre("BaseMutualista")
        End Get
    End Property
    Public ReadOnly Property Cedulas() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Cedulas
        Get
            Return CampoPorNombre("Cedulas")
        End Get
    End Property
    Public ReadOnly Property CodigoCategoria() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.CodigoCategoria
        Get
            Return CampoPorNombre("CodigoCategoria")
        End Get
    End Property
    ''' <summary>
    ''' This class does not build this value from CodigoCategoria and CodigoConcepto; it is fetched
    ''' under its own key like any other.
    ''' </summary>
    Public ReadOnly Property CodigoCategoriaCodigoConcepto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.CodigoCategoriaCodigoConcepto
        Get
            Return CampoPorNombre("CodigoCategoriaCodigoConcepto")
        End Get
    End Property
    Public ReadOnly Property CodigoConcepto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.CodigoConcepto
        Get
            Return CampoPorNombre("CodigoConcepto")
        End Get
    End Property
    ''' <summary>
    ''' Coefi_copi and Coefi_copi_Simple are separate keys, and the underscores are part of the
    ''' field names the base must hold.
    ''' </summary>
    Public ReadOnly Property Coefi_copi() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Coefi_copi
        Get
            Return CampoPorNombre("Coefi_copi")
        End Get
    End Property
    Public ReadOnly Property Coefi_copi_Simple() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Coefi_copi_Simple
        Get
            Return CampoPorNombre("Coefi_copi_Simple")
        End Get
    End Property
    Public ReadOnly Property Coefi_folio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Coefi_folio
        Get
            Return CampoPorNombre("Coefi_folio")
        End Get
    End Property
    Public ReadOnly Property Coefic() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Coefic
        Get
            Return CampoPorNombre("Coefic")
        End Get
    End Property
    Public ReadOnly Property Diligencias() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Diligencias
        Get
            Return CampoPorNombre("Diligencias")
        End Get
    End Property
    Public ReadOnly Property Fijo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Fijo
        Get
            Return CampoPorNombre("Fijo")
        End Get
    End Property
    Public ReadOnly Property Folios_Descontar() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Folios_Descontar
        Get
            Return CampoPorNombre("Folios_Descontar")
        End Get
    End Property
    Public ReadOnly Property FormaDePago() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.FormaDePago
        Get
            Return CampoPorNombre("FormaDePago")
        End Get
    End Property
    Public ReadOnly Property Grupo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Grupo
        Get
            Return CampoPorNombre("Grupo")
        End Get
    End Property
    Public ReadOnly Property Instrument() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Instrument
        Get
            Return CampoPorNombre("Instrument")
        End Get
    End Property
    Public ReadOnly Property NombreConcepto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.NombreConcepto
        Get
            Return CampoPorNombre("NombreConcepto")
        End Get
    End Property
    Public ReadOnly Property NombreEscritura() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.NombreEscritura
        Get
            Return CampoPorNombre("NombreEscritura")
        End Get
    End Property
    Public ReadOnly Property Notas() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Notas
        Get
            Return CampoPorNombre("Notas")
        End Get
    End Property
    Public ReadOnly Property NumeroInmuebles() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.NumeroInmuebles
        Get
            Return CampoPorNombre("NumeroInmuebles")
        End Get
    End Property
    Public ReadOnly Property NumeroObjetos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.NumeroObjetos
        Get
            Return CampoPorNombre("NumeroObjetos")
        End Get
    End Property
    Public ReadOnly Property NumM038() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.NumM038
        Get
            Return CampoPorNombre("NumM038")
        End Get
    End Property
    Public ReadOnly Property Parte() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Parte
        Get
            Return CampoPorNombre("Parte")
        End Get
    End Property
    Public ReadOnly Property RutaModelos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.RutaModelos
        Get
            Return CampoPorNombre("RutaModelos")
        End Get
    End Property
    Public ReadOnly Property Simples() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Simples
        Get
            Return CampoPorNombre("Simples")
        End Get
    End Property
    Public ReadOnly Property Testimonios() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Testimonios
        Get
            Return CampoPorNombre("Testimonios")
        End Get
    End Property
    Public ReadOnly Property Tipo_Iva() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Tipo_Iva
        Get
            Return CampoPorNombre("Tipo_Iva")
        End Get
    End Property
    Public ReadOnly Property TipoM038() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.TipoM038
        Get
            Return CampoPorNombre("TipoM038")
        End Get
    End Property
    Public ReadOnly Property TipoMutualidad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.TipoMutualidad
        Get
            Return CampoPorNombre("TipoMutualidad")
        End Get
    End Property

    Public ReadOnly Property Tramitente As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposOperaciones.Tramitente
        Get
            Return CampoPorNombre("Tramitente")
        End Get
    End Property
    ''' <summary>
    ''' Returns the base enumerator, so For Each walks the base's fields from .NET and, through the
    ''' COM export of GetEnumerator, from COM clients. The sequence is the base's collection, not
    ''' the named properties declared here.
    ''' </summary>
    Public Overrides Function GetEnumerator() As IEnumerator Implements ISollaRa.Textos.ClsCamposOperaciones.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
End Class
End Namespace

' Exposes one named set of text fields to COM and .NET callers through the
' IWelveMex.Textos.ClsCamposM198 interface, while the inherited ClsCamposTextos holds the storage,
' the lookup and the saving. Each field property gets its value by passing a fixed name string to
' CampoPorNombre, which forwards to the base lookup. Nothing is cached here, so every read is a
' fresh lookup. The general members (count, lookup by id, save flag, enumerator) only forward to
' the base, so that each interface member has an implementation. The object must be built with the
' link and ini objects that the base constructor takes before any field is read.
Option Strict On
Option Explicit On
Imports IWelveMex.Textos
Namespace Textos
''' <summary>
''' The three GUIDs are the class, interface and event identifiers that ComClass uses to register
''' the type for COM; changing any of them breaks clients already bound to the old ones.
''' </summary>
<ComClass("09A09109-2D4F-4F72-B79B-D926790FAFED", "99CB8CC0-9FB7-4440-A074-27B6D4CECC2F", "F883F402-C87E-4D90-BA6B-165CD7F89E05")> _
Public Class ClsCamposM198
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposM198

    ''' <summary>
    ''' No state of its own is kept here; both arguments go straight to the base constructor, which
    ''' owns the field collection that every property below reads from.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
    ''' <summary>
    ''' Declared Shadows so the interface member has an implementation; reads and writes go straight
    ''' to the base flag, so setting it here has the same effect as setting it on the base object.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposM198.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property
    ''' <summary>
    ''' Shadows rather than Overrides here. A caller holding a ClsCamposTextos reference reaches the
    ''' base member directly, while calls through this type or the interface come here. Both routes
    ''' end in the same base lookup, so they give the same result. All the field properties below
    ''' call this member.
    ''' </summary>
    Public Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    ''' <summary>
    ''' Forwards the numeric lookup unchanged; the id is a Short, so under Option Strict a caller
    ''' holding an Integer must convert it explicitly.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get

    End Property
    ''' <summary>
    ''' The count comes from the base collection, so it reflects whatever fields the base loaded,
    ''' not the number of properties declared in this class.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposM198.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property


    ''' <summary>
    ''' Builds a new ClsConstantesCampos on every read and returns its C_TIPO198 member; the sibling
    ''' field-set classes return other members of the same constants class (C_TIPONOT, C_TIPOOBJ).
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposM198.ConstanteAsociada
        Get
            Return (New ClsConstantesCampos).C_TIPO198

        End Get
    End Property


#Region "Campos de la Clase"


    ''' <summary>
    ''' Each property in this region assigns to its own name, which in VB sets the Get's return
    ''' value rather than calling itself. The string literal must match the stored field name
    ''' exactly. Renaming the property does not rename the field, and a typo in the literal compiles
    ''' and only shows up at run time.
    ''' </summary>
    Public ReadOnly Property M198ClaveCodigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198ClaveCodigo
        Get
            M198ClaveCodigo = CampoPorNombre("M198ClaveCodigo")
        End Get
    End Property

    Public ReadOnly Property M198ClaveDeclarado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198ClaveDeclarado
        Get
            M198ClaveDeclarado = CampoPorNombre("M198ClaveDeclarado")
        End Get
    End Property

    Public ReadOnly Property M198ClaveOperacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198ClaveOperacion
        Get
            M198ClaveOperacion = CampoPorNombre("M198ClaveOperacion")
        End Get
    End Property

    Public ReadOnly Property M198CodigoEmisor() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198CodigoEmisor
        Get
            M198CodigoEmisor = CampoPorNombre("M198CodigoEmisor")
        End Get
    End Property

    Public ReadOnly Property M198CodigoRelacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198CodigoRelacion
        Get
            M198CodigoRelacion = CampoPorNombre("M198CodigoRelacion")
        End Get
    End Property

    Public ReadOnly Property M198Dni() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Dni
        Get
            M198Dni = CampoPorNombre("M198Dni")
        End Get
    End Property

    Public ReadOnly Property M198Domicilio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Domicilio
        Get
            M198Domicilio = CampoPorNombre("M198Domicilio")
        End Get
    End Property

    Public ReadOnly Property M198EmisorCodigoPostal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198EmisorCodigoPostal
        Get
            M198EmisorCodigoPostal = CampoPorNombre("M198EmisorCodigoPostal")
        End Get
    End Property

    ''' <summary>
    ''' The municipality _Codigo and _Texto fields are two separate lookups; nothing here links
    ''' them, so reading or changing one leaves the other as it is.
    ''' </summary>
    Public ReadOnly Property M198EmisorMunicipio_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198EmisorMunicipio_Codigo
        Get
            M198EmisorMunicipio_Codigo = CampoPorNombre("M198EmisorMunicipio_Codigo")
        End Get
    End Property

    Public ReadOnly Property M198EmisorMunicipio_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198EmisorMunicipio_Texto
        Get
            M198EmisorMunicipio_Texto = CampoPorNombre("M198EmisorMunicipio_Texto")
        End Get
    End Property

    ''' <summary>
    ''' Same pairing for the province: two independent names, two independent lookups.
    ''' </summary>
    Public ReadOnly Property M198EmisorProvincia_Codigo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198EmisorProvincia_Codigo
        Get
            M198EmisorProvincia_Codigo = CampoPorNombre("M198EmisorProvincia_Codigo")
        End Get
    End Property

    Public ReadOnly Property M198EmisorProvincia_Texto() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198EmisorProvincia_Texto
        Get
            M198EmisorProvincia_Texto = CampoPorNombre("M198EmisorProvincia_Texto")
        End Get
    End Property

    Public ReadOnly Property M198FechaAdquisicion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198FechaAdquisicion
        Get
            M198FechaAdquisicion = CampoPorNombre("M198FechaAdquisicion")
        End Get
    End Property

    Public ReadOnly Property M198Folio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Folio
        Get
            M198Folio = CampoPorNombre("M198Folio")
        End Get
    End Property

    Public ReadOnly Property M198Hoja() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Hoja
        Get
            M198Hoja = CampoPorNombre("M198Hoja")
        End Get
    End Property

    ''' <summary>
    ''' M198Id and M198Id_operacion are distinct field names, so each returns its own entry even
    ''' though the names share a prefix.
    ''' </summary>
    Public ReadOnly Property M198Id() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Id
        Get
            M198Id = CampoPorNombre("M198Id")
        End Get
    End Property

    Public ReadOnly Property M198Id_operacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Id_operacion
        Get
            M198Id_operacion = CampoPorNombre("M198Id_operacion")
        End Get
    End Property

    Public ReadOnly Property M198Libro() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Libro
        Get
            M198Libro = CampoPorNombre("M198Libro")
        End Get
    End Property

    Public ReadOnly Property M198Nombre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Nombre
        Get
            M198Nombre = CampoPorNombre("M198Nombre")
        End Get
    End Property

    ''' <summary>
    ''' Final and Inicial are read as separate fields; nothing here checks their order or that
    ''' M198NumeroTitulos agrees with them.
    ''' </summary>
    Public ReadOnly Property M198NumeroTitulo_Final() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198NumeroTitulo_Final
        Get
            M198NumeroTitulo_Final = CampoPorNombre("M198NumeroTitulo_Final")
        End Get
    End Property

    Public ReadOnly Property M198NumeroTitulo_Inicial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198NumeroTitulo_Inicial
        Get
            M198NumeroTitulo_Inicial = CampoPorNombre("M198NumeroTitulo_Inicial")
        End Get
    End Property

    Public ReadOnly Property M198NumeroTitulos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198NumeroTitulos
        Get
            M198NumeroTitulos = CampoPorNombre("M198NumeroTitulos")
        End Get
    End Property

    Public ReadOnly Property M198Origen() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Origen
        Get
            M198Origen = CampoPorNombre("M198Origen")
        End Get
    End Property

    Public ReadOnly Property M198PoblacionRegistro() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198PoblacionRegistro
        Get
            M198PoblacionRegistro = CampoPorNombre("M198PoblacionRegistro")
        End Get
    End Property

    ''' <summary>
    ''' Total and unit price are separate stored fields; no computation links them here, so the
    ''' total is fetched, not derived from the unit value.
    ''' </summary>
    Public ReadOnly Property M198PrecioTotal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198PrecioTotal
        Get
            M198PrecioTotal = CampoPorNombre("M198PrecioTotal")
        End Get
    End Property

    Public ReadOnly Property M198PrecioUnitario() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198PrecioUnitario
        Get
            M198PrecioUnitario = CampoPorNombre("M198PrecioUnitario")
        End Get
    End Property

    Public ReadOnly Property M198Reduccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Reduccion
        Get
            M198Reduccion = CampoPorNombre("M198Reduccion")
        End Get
    End Property

    Public ReadOnly Property M198Rendimiento() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Rendimiento
        Get
            M198Rendimiento = CampoPorNombre("M198Rendimiento")
        End Get
    End Property

    Public ReadOnly Property M198Representacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Representacion
        Get
            M198Representacion = CampoPorNombre("M198Representacion")
        End Get
    End Property

    Public ReadOnly Property M198TipoReduccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198TipoReduccion
        Get
            M198TipoReduccion = CampoPorNombre("M198TipoReduccion")
        End Get
    End Property

    Public ReadOnly Property M198TipoValor() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198TipoValor
        Get
            M198TipoValor = CampoPorNombre("M198TipoValor")
        End Get
    End Property

    Public ReadOnly Property M198Tomo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198Tomo
        Get
            M198Tomo = CampoPorNombre("M198Tomo")
        End Get
    End Property

    Public ReadOnly Property M198TomoSeccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198TomoSeccion
        Get
            M198TomoSeccion = CampoPorNombre("M198TomoSeccion")
        End Get
    End Property

    Public ReadOnly Property M198ValorAdquisicion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198ValorAdquisicion
        Get
            M198ValorAdquisicion = CampoPorNombre("M198ValorAdquisicion")
        End Get
    End Property

    ''' <summary>
    ''' Likewise the nominal total is read as its own field, independent of
    ''' M198ValorNominalUnitario.
    ''' </summary>
    Public ReadOnly Property M198ValorNominalTotal() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198ValorNominalTotal
        Get
            M198ValorNominalTotal = CampoPorNombre("M198ValorNominalTotal")
        End Get
    End Property

    Public ReadOnly Property M198ValorNominalUnitario() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposM198.M198ValorNominalUnitario
        Get
            M198ValorNominalUnitario = CampoPorNombre("M198ValorNominalUnitario")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Shadows the base enumerator so the interface exposes it; the sequence, its order and its
    ''' contents are exactly what the base yields.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator Implements IWelveMex.Textos.ClsCamposM198.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

End Class
End Namespace

' Exposes one set of text fields, the set tied to ClsConstantesCampos.C_TIPO198, as a COM-visible
' class. Each named property fetches a single field by a fixed string through CampoPorNombre. The
' general members forward unchanged to ClsCamposTextos, so one body serves both ICamposTextos and
' ICamposM198. The class keeps no state of its own: the base, built from the ClsEnlaceNotarnet and
' ClsIni passed to New, holds the fields and decides what any lookup returns. A caller only needs
' to construct the object and then read properties, in any order.
Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The three GUIDs are, in order, the class, interface and event identifiers that COM clients bind
''' to. Changing any of them makes the type look new to callers already registered against it. They
''' also differ from the GUIDs of the sibling field classes, which keeps each class a distinct COM
''' type.
''' </summary>
<Microsoft.VisualBasic.ComClass("2037D4BB-9961-44ED-A827-52AAD0546CF0", "52EA971A-2E57-42B7-ABFC-8FCDFA3E837A", "73EBBE25-904A-4BBE-ABEA-2041A0D6896E")> _
Public Class ClsCamposM198
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposM198

#Region "Propiedades Visibles CAMPOS M198"

    ''' <summary>
    ''' Pure pass-through: ClsCamposTextos stores the flag and acts on it. The override exists only
    ''' so this one member implements the property on both interfaces, letting a COM client reach it
    ''' through ICamposM198 alone.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposM198.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Every M198 property below calls this through Me, so a further subclass that overrides it
    ''' changes all of them at once. Whether an unknown name yields Nothing or raises an error is
    ''' decided by the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposM198.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Index-based access to the same fields the named properties reach. The Short parameter limits
    ''' ids to -32768..32767, and any range check is left to the base.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposM198.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' Counts whatever fields the base currently holds, which need not equal the number of named
    ''' properties in this class.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposM198.NumeroCampos
        Get
            Return MyBase.NumeroCampos()
        End Get
    End Property

    ''' <summary>
    ''' Creates a new ClsConstantesCampos on every read just to take its C_TIPO198 value. This is
    ''' the member that ties this field set to its type constant; the sibling classes return
    ''' C_TIPONOT and C_TIPOOBJ here instead.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposM198.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPO198
        End Get
    End Property

    ''' <summary>
    ''' Declared Overloads, not Overrides: this is a new GetEnumerator that implements
    ''' ICamposM198.GetEnumerator by returning the base enumerator, so For Each over an ICamposM198
    ''' reference walks the base collection.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposM198.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

#End Region

#Region "Funciones Privadas Y propiedades visibles "

    ''' <summary>
    ''' Every property in this region follows one pattern: the literal must match the field name the
    ''' base holds, and it equals the property name. If the field is renamed in the data, the
    ''' property returns whatever the base gives for an unknown name, with no error raised here.
    ''' Nothing is cached, so each read repeats the lookup.
    ''' </summary>
    ReadOnly Property M198ClaveCodigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198ClaveCodigo
        Get
            Return Me.CampoPorNombre("M198ClaveCodigo")
        End Get
    End Property

    ReadOnly Property M198ClaveDeclarado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198ClaveDeclarado
        Get
            Return Me.CampoPorNombre("M198ClaveDeclarado")
        End Get
    End Property

    ReadOnly Property M198ClaveOperacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198ClaveOperacion
        Get
            Return Me.CampoPorNombre("M198ClaveOperacion")
        End Get
    End Property

    ReadOnly Property M198CodigoEmisor() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198CodigoEmisor
        Get
            Return Me.CampoPorNombre("M198CodigoEmisor")
        End Get
    End Property

    ReadOnly Property M198CodigoRelacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198CodigoRelacion
        Get
            Return Me.CampoPorNombre("M198CodigoRelacion")
        End Get
    End Property

    ReadOnly Property M198Dni() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Dni
        Get
            Return Me.CampoPorNombre("M198Dni")
        End Get
    End Property

    ReadOnly Property M198Domicilio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Domicilio
        Get
            Return Me.CampoPorNombre("M198Domicilio")
        End Get
    End Property

    ReadOnly Property M198EmisorCodigoPostal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198EmisorCodigoPostal
        Get
            Return Me.CampoPorNombre("M198EmisorCodigoPostal")
        End Get
    End Property

    ''' <summary>
    ''' The _Codigo and _Texto pairs, here for municipio and below for provincia, are separate
    ''' fields looked up independently. This class does not derive one from the other or keep them
    ''' consistent.
    ''' </summary>
    ReadOnly Property M198EmisorMunicipio_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198EmisorMunicipio_Codigo
        Get
            Return Me.CampoPorNombre("M198EmisorMunicipio_Codigo")
        End Get
    End Property

    ReadOnly Property M198EmisorMunicipio_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198EmisorMunicipio_Texto
        Get
            Return Me.CampoPorNombre("M198EmisorMunicipio_Texto")
        End Get
    End Property

    ReadOnly Property M198EmisorProvincia_Codigo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198EmisorProvincia_Codigo
        Get
            Return Me.CampoPorNombre("M198EmisorProvincia_Codigo")
        End Get
    End Property

    ReadOnly Property M198EmisorProvincia_Texto() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198EmisorProvincia_Texto
        Get
            Return Me.CampoPorNombre("M198EmisorProvincia_Texto")
        End Get
    End Property

    ReadOnly Property M198FechaAdquisicion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198FechaAdquisicion
        Get
            Return Me.CampoPorNombre("M198FechaAdquisicion")
        End Get
    End Property

    ReadOnly Property M198Folio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Folio
        Get
            Return Me.CampoPorNombre("M198Folio")
        End Get
    End Property

    ReadOnly Property M198Hoja() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Hoja
        Get
            Return Me.CampoPorNombre("M198Hoja")
        End Get
    End Property

    ''' <summary>
    ''' M198Id is an ordinary field looked up by name and is not linked to the Short id taken by
    ''' CampoPorId; the two lookups are unrelated in this class.
    ''' </summary>
    ReadOnly Property M198Id() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Id
        Get
            Return Me.CampoPorNombre("M198Id")
        End Get
    End Property

    ReadOnly Property M198Id_operacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Id_operacion
        Get
            Return Me.CampoPorNombre("M198Id_operacion")
        End Get
    End Property

    ReadOnly Property M198Libro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Libro
        Get
            Return Me.CampoPorNombre("M198Libro")
        End Get
    End Property

    ReadOnly Property M198Nombre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Nombre
        Get
            Return Me.CampoPorNombre("M198Nombre")
        End Get
    End Property

    ''' <summary>
    ''' NumeroTitulo_Final, NumeroTitulo_Inicial and NumeroTitulos are three independent fields. No
    ''' relation between start, end and count is computed or checked here.
    ''' </summary>
    ReadOnly Property M198NumeroTitulo_Final() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198NumeroTitulo_Final
        Get
            Return Me.CampoPorNombre("M198NumeroTitulo_Final")
        End Get
    End Property

    ReadOnly Property M198NumeroTitulo_Inicial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198NumeroTitulo_Inicial
        Get
            Return Me.CampoPorNombre("M198NumeroTitulo_Inicial")
        End Get
    End Property

    ReadOnly Property M198NumeroTitulos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198NumeroTitulos
        Get
            Return Me.CampoPorNombre("M198NumeroTitulos")
        End Get
    End Property

    ReadOnly Property M198Origen() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Origen
        Get
            Return Me.CampoPorNombre("M198Origen")
        End Get
    End Property

    ReadOnly Property M198PoblacionRegistro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198PoblacionRegistro
        Get
            Return Me.CampoPorNombre("M198PoblacionRegistro")
        End Get
    End Property

    ''' <summary>
    ''' No arithmetic happens in this class. PrecioTotal is read as its own field rather than
    ''' computed from PrecioUnitario and NumeroTitulos, and the same holds for ValorNominalTotal and
    ''' ValorNominalUnitario.
    ''' </summary>
    ReadOnly Property M198PrecioTotal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198PrecioTotal
        Get
            Return Me.CampoPorNombre("M198PrecioTotal")
        End Get
    End Property

    ReadOnly Property M198PrecioUnitario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198PrecioUnitario
        Get
            Return Me.CampoPorNombre("M198PrecioUnitario")
        End Get
    End Property

    ReadOnly Property M198Reduccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Reduccion
        Get
            Return Me.CampoPorNombre("M198Reduccion")
        End Get
    End Property

    ReadOnly Property M198Rendimiento() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Rendimiento
        Get
            Return Me.CampoPorNombre("M198Rendimiento")
        End Get
    End Property

    ReadOnly Property M198Representacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Representacion
        Get
            Return Me.CampoPorNombre("M198Representacion")
        End Get
    End Property

    ''' <summary>
    ''' M198Reduccion and M198TipoReduccion are fetched separately, so a caller that needs both
    ''' makes two base lookups.
    ''' </summary>
    ReadOnly Property M198TipoReduccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198TipoReduccion
        Get
            Return Me.CampoPorNombre("M198TipoReduccion")
        End Get
    End Property

    ReadOnly Property M198TipoValor() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198TipoValor
        Get
            Return Me.CampoPorNombre("M198TipoValor")
        End Get
    End Property

    ReadOnly Property M198Tomo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198Tomo
        Get
            Return Me.CampoPorNombre("M198Tomo")
        End Get
    End Property

    ReadOnly Property M198TomoSeccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198TomoSeccion
        Get
            Return Me.CampoPorNombre("M198TomoSeccion")
        End Get
    End Property

    ReadOnly Property M198ValorAdquisicion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198ValorAdquisicion
        Get
            Return Me.CampoPorNombre("M198ValorAdquisicion")
        End Get
    End Property

    ReadOnly Property M198ValorNominalTotal() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198ValorNominalTotal
        Get
            Return Me.CampoPorNombre("M198ValorNominalTotal")
        End Get
    End Property

    ReadOnly Property M198ValorNominalUnitario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposM198.M198ValorNominalUnitario
        Get
            Return Me.CampoPorNombre("M198ValorNominalUnitario")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Both arguments go unchanged to ClsCamposTextos, which keeps them. This class adds no
    ''' initialization of its own, so all field data comes from the base.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub


End Class
End Namespace

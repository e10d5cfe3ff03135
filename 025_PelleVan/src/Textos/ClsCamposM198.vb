' Gives typed access to the C_TIPO198 collection of text fields, where each named property does a
' fresh lookup of an M198-prefixed key through the overridden default CampoPorNombre. The members
' above the named properties only forward to ClsCamposTextos, so counting, lookup by position,
' enumeration and the immediate-save flag behave exactly as in the base. ConstanteAsociada is the
' single value specific to this class. Nothing is cached, so repeated reads of one property search
' again each time.
Imports NotarnetConfig.NotarnetConfig

Namespace Textos
Public Class ClsCamposM198
    Inherits ClsCamposTextos

    ''' <summary>
    ''' This only passes the link and ini objects to the base constructor; the class adds no state
    ''' of its own.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub

    ''' <summary>
    ''' Unlike in ClsCamposEscrituras, the flag here overrides rather than shadows, so it forwards
    ''' the same way whatever the static type of the caller's reference.
    ''' </summary>
    Public Overrides Property GuardarCambiosInmediatamente As Boolean
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' Any key that is not among the named properties, or is spelled differently, can still be read
    ''' as coll("..."). The base's result for it, including for an unknown name, is returned
    ''' unchanged.
    ''' </summary>
    Default Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The position parameter is a Short, so only indices up to 32767 can be passed.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overrides ReadOnly Property ConstanteAsociada As String
        Get
            ' A fresh ClsConstantesCampos is built on each read just to take C_TIPO198 from it.
            Return New ClsConstantesCampos().C_TIPO198
        End Get
    End Property

    ''' <summary>
    ''' This method is declared Shadows, not Overrides, so base-typed callers run the base version;
    ''' this one only returns the same enumerator.
    ''' </summary>
    Public Shadows Function GetEnumerator() As IEnumerator
        Return MyBase.GetEnumerator

    End Function

    ''' <summary>
    ''' Keys are exact copies of the property names, underscores included. For example,
    ''' M198EmisorMunicipio_Codigo and M198EmisorMunicipio_Texto are two separate lookups, as are
    ''' M198Id and M198Id_operacion, so keep each literal and its property name in step when
    ''' editing.
    ''' </summary>
    Public ReadOnly Property M198ClaveCodigo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ClaveCodigo")
        End Get
    End Property

    Public ReadOnly Property M198ClaveDeclarado As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ClaveDeclarado")
        End Get
    End Property

    Public ReadOnly Property M198ClaveOperacion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ClaveOperacion")
        End Get
    End Property

    Public ReadOnly Property M198CodigoEmisor As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198CodigoEmisor")
        End Get
    End Property

    Public ReadOnly Property M198CodigoRelacion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198CodigoRelacion")
        End Get
    End Property

    Public ReadOnly Property M198Dni As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Dni")
        End Get
    End Property

    Public ReadOnly Property M198Domicilio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Domicilio")
        End Get
    End Property

    Public ReadOnly Property M198EmisorCodigoPostal As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorCodigoPostal")
        End Get
    End Property

    Public ReadOnly Property M198EmisorMunicipio_Codigo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorMunicipio_Codigo")
        End Get
    End Property

    Public ReadOnly Property M198EmisorMunicipio_Texto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorMunicipio_Texto")
        End Get
    End Property

    Public ReadOnly Property M198EmisorProvincia_Codigo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorProvincia_Codigo")
        End Get
    End Property

    Public ReadOnly Property M198EmisorProvincia_Texto As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorProvincia_Texto")
        End Get
    End Property

    Public ReadOnly Property M198FechaAdquisicion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198FechaAdquisicion")
        End Get
    End Property

    Public ReadOnly Property M198Folio As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Folio")
        End Get
    End Property

    Public ReadOnly Property M198Hoja As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Hoja")
        End Get
    End Property

    Public ReadOnly Property M198Id As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Id")
        End Get
    End Property

    Public ReadOnly Property M198Id_operacion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Id_operacion")
        End Get
    End Property

    Public ReadOnly Property M198Libro As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Libro")
        End Get
    End Property

    Public ReadOnly Property M198Nombre As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Nombre")
        End Get
    End Property

    ''' <summary>
    ''' M198NumeroTitulo_Inicial, M198NumeroTitulo_Final and M198NumeroTitulos are independent
    ''' fields here, and nothing in this class relates their values. The same holds for the unit and
    ''' total pairs of price and nominal value.
    ''' </summary>
    Public ReadOnly Property M198NumeroTitulo_Final As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198NumeroTitulo_Final")
        End Get
    End Property

    Public ReadOnly Property M198NumeroTitulo_Inicial As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198NumeroTitulo_Inicial")
        End Get
    End Property

    Public ReadOnly Property M198NumeroTitulos As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198NumeroTitulos")
        End Get
    End Property

    Public ReadOnly Property M198Origen As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Origen")
        End Get
    End Property

    Public ReadOnly Property M198PoblacionRegistro As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198PoblacionRegistro")
        End Get
    End Property

    Public ReadOnly Property M198PrecioTotal As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198PrecioTotal")
        End Get
    End Property

    Public ReadOnly Property M198PrecioUnitario As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198PrecioUnitario")
        End Get
    End Property

    Public ReadOnly Property M198Reduccion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Reduccion")
        End Get
    End Property

    Public ReadOnly Property M198Rendimiento As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Rendimiento")
        End Get
    End Property

    Public ReadOnly Property M198Representacion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Representacion")
        End Get
    End Property

    Public ReadOnly Property M198TipoReduccion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198TipoReduccion")
        End Get
    End Property

    Public ReadOnly Property M198TipoValor As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198TipoValor")
        End Get
    End Property

    Public ReadOnly Property M198Tomo As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Tomo")
        End Get
    End Property

    Public ReadOnly Property M198TomoSeccion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198TomoSeccion")
        End Get
    End Property

    Public ReadOnly Property M198ValorAdquisicion As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ValorAdquisicion")
        End Get
    End Property

    Public ReadOnly Property M198ValorNominalTotal As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ValorNominalTotal")
        End Get
    End Property

    Public ReadOnly Property M198ValorNominalUnitario As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ValorNominalUnitario")
        End Get
    End Property

End Class
End Namespace

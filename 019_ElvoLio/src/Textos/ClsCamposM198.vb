' Exposes one set of text fields as named properties, each looking up its field by a fixed key
' through CampoPorNombre and so through the inherited ClsCamposTextos store. The store is built by
' the base class from the ClsIni given to the constructor. No property caches or checks its
' result: every read repeats the lookup, and a missing key yields whatever the base lookup returns
' for it. Count, lookup by id and enumeration are forwarded to the base unchanged.
' ConstanteAsociada reports the C_TIPO198 member of ClsConstantesCampos.
Option Explicit On

Imports System.Collections
Imports DalneRel

Namespace Textos
''' <summary>
''' The attribute reads its identity from the three constants below. Editing any of them turns the
''' class into a different COM type for clients built against the old one.
''' </summary>
<ComClass(ClsCamposM198.ClassId, ClsCamposM198.InterfaceId, ClsCamposM198.EventsId)> _
Public Class ClsCamposM198
    Inherits ClsCamposTextos

#Region "Interfase COM"
    'No use los mismos números de GUID aquí.
    Public Const ClassId As String = "b1220a76-49e8-42ac-b75e-63bdc8129073"
    Public Const InterfaceId As String = "0ec78d82-8b16-40c5-86a3-d906d018578a"
    Public Const EventsId As String = "4bd1c48f-ad27-45ff-a868-444594a8e54a"

#End Region

    ''' <summary>
    ''' Only the base constructor runs, so all lookups below work on whatever it builds from ini.
    ''' </summary>
    Public Sub New(ByVal ini As ClsIni)
        MyBase.New(ini)
    End Sub

#Region "Propiedades"
    ''' <summary>
    ''' This adds no behaviour to the base lookup, but every M198 property routes through this
    ''' override, so changing it changes all of them.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Because the id is an Int16, callers can only pass values from -32768 to 32767. The base
    ''' class decides what an id with no matching field returns.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property


    ''' <summary>
    ''' The value is read on demand from a freshly created ClsConstantesCampos rather than stored in
    ''' a field, so each call costs one object construction.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Dim constantescampos1 As New ClsConstantesCampos
            Return constantescampos1.C_TIPO198
        End Get

    End Property
#End Region

#Region "Detalle campos"
    ''' <summary>
    ''' Every key in this region keeps the M198 prefix, while the other field sets in these files
    ''' use bare names, so the stored field names for this set must carry the prefix too.
    ''' </summary>
    Public ReadOnly Property M198ClaveCodigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ClaveCodigo")
        End Get
    End Property
    Public ReadOnly Property M198ClaveDeclarado() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ClaveDeclarado")
        End Get
    End Property
    Public ReadOnly Property M198ClaveOperacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ClaveOperacion")
        End Get
    End Property
    Public ReadOnly Property M198CodigoEmisor() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198CodigoEmisor")
        End Get
    End Property
    Public ReadOnly Property M198CodigoRelacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198CodigoRelacion")
        End Get
    End Property
    Public ReadOnly Property M198Dni() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Dni")
        End Get
    End Property
    Public ReadOnly Property M198Domicilio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Domicilio")
        End Get
    End Property
    Public ReadOnly Property M198EmisorCodigoPostal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorCodigoPostal")
        End Get
    End Property
    ''' <summary>
    ''' Municipality and province each come as separate _Codigo and _Texto fields fetched
    ''' independently, so nothing here keeps a code and its text in step.
    ''' </summary>
    Public ReadOnly Property M198EmisorMunicipio_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorMunicipio_Codigo")
        End Get
    End Property
    Public ReadOnly Property M198EmisorMunicipio_Texto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorMunicipio_Texto")
        End Get
    End Property
    Public ReadOnly Property M198EmisorProvincia_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorProvincia_Codigo")
        End Get
    End Property
    Public ReadOnly Property M198EmisorProvincia_Texto() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198EmisorProvincia_Texto")
        End Get
    End Property
    Public ReadOnly Property M198FechaAdquisicion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198FechaAdquisicion")
        End Get
    End Property
    Public ReadOnly Property M198Folio() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Folio")
        End Get
    End Property
    Public ReadOnly Property M198Hoja() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Hoja")
        End Get
    End Property
    ''' <summary>
    ''' M198Id and M198Id_operacion differ only by a suffix, so swapping the two keys still compiles
    ''' and quietly returns the other field.
    ''' </summary>
    Public ReadOnly Property M198Id() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Id")
        End Get
    End Property
    Public ReadOnly Property M198Id_operacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Id_operacion")
        End Get
    End Property
    Public ReadOnly Property M198Libro() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Libro")
        End Get
    End Property
    Public ReadOnly Property M198Nombre() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Nombre")
        End Get
    End Property
    ''' <summary>
    ''' The initial and final title numbers and the title count are three unrelated lookups. For
    ''' example, nothing here checks that titles 1 to 10 go with a count of 10.
    ''' </summary>
    Public ReadOnly Property M198NumeroTitulo_Final() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198NumeroTitulo_Final")
        End Get
    End Property
    Public ReadOnly Property M198NumeroTitulo_Inicial() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198NumeroTitulo_Inicial")
        End Get
    End Property
    Public ReadOnly Property M198NumeroTitulos() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198NumeroTitulos")
        End Get
    End Property
    Public ReadOnly Property M198Origen() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Origen")
        End Get
    End Property
    Public ReadOnly Property M198PoblacionRegistro() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198PoblacionRegistro")
        End Get
    End Property
    ''' <summary>
    ''' Total and unit price, like the nominal value pair further down, are stored as distinct
    ''' fields. This class never derives one from the other by multiplying by M198NumeroTitulos.
    ''' </summary>
    Public ReadOnly Property M198PrecioTotal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198PrecioTotal")
        End Get
    End Property
    Public ReadOnly Property M198PrecioUnitario() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198PrecioUnitario")
        End Get
    End Property
    ''' <summary>
    ''' M198Reduccion and M198TipoReduccion are read separately, so the pairing between an amount
    ''' and its type is left entirely to callers.
    ''' </summary>
    Public ReadOnly Property M198Reduccion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Reduccion")
        End Get
    End Property
    Public ReadOnly Property M198Rendimiento() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Rendimiento")
        End Get
    End Property
    Public ReadOnly Property M198Representacion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Representacion")
        End Get
    End Property
    Public ReadOnly Property M198TipoReduccion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198TipoReduccion")
        End Get
    End Property
    Public ReadOnly Property M198TipoValor() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198TipoValor")
        End Get
    End Property
    Public ReadOnly Property M198Tomo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198Tomo")
        End Get
    End Property
    Public ReadOnly Property M198TomoSeccion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198TomoSeccion")
        End Get
    End Property
    ''' <summary>
    ''' The acquisition value here is separate from M198FechaAdquisicion above; each is a plain
    ''' lookup and neither is formatted or converted by this class.
    ''' </summary>
    Public ReadOnly Property M198ValorAdquisicion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ValorAdquisicion")
        End Get
    End Property
    Public ReadOnly Property M198ValorNominalTotal() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ValorNominalTotal")
        End Get
    End Property
    Public ReadOnly Property M198ValorNominalUnitario() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("M198ValorNominalUnitario")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' For Each walks whatever the base enumerator yields; the properties declared above do not
    ''' affect which fields are visited or in what order.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator()
    End Function

End Class
End Namespace

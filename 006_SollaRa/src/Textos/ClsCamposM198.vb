' Gives named, typed access to the fields of one kind of text-field collection, built on the
' shared ClsCamposTextos base that receives the database link and the ini settings in the
' constructor. Every named property makes the same call: it passes a fixed string to
' CampoPorNombre. That override forwards to the base lookup, so the base collection holds all the
' field data. The generic members CampoPorNombre, CampoPorId, NumeroCampos and GetEnumerator are
' re-declared only so they can implement the ISollaRa.Textos.ClsCamposM198 interface for COM
' callers. ConstanteAsociada returns C_TIPO198 from a fresh ClsConstantesCampos, which marks this
' collection's kind.
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos
''' <summary>
''' The three GUIDs of the ComClass attribute are, in order, the class id, the interface id and the
''' events id that COM clients register against. Changing any of them breaks clients already bound
''' to this class.
''' </summary>
<Microsoft.VisualBasic.ComClass("1112E4D8-DBDA-44F9-A3A5-0ABB3929D32A", "EDB37D9E-E074-4D67-A8A9-DF997C217FDB", "295DEECD-991D-426E-9B3D-49EB37B8F92C")> _
Public Class ClsCamposM198
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposM198

#Region "Constructor"


    ''' <summary>
    ''' Constructor de la clase Colección de Campos
    ''' </summary>
    ''' <param name="en">Enlace con la Base de Datos</param>
    ''' <param name="ini">Fichero IniIE_2_0 que contiene la información de los campos</param>
    Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As IBelneTro.ClsIni)

        ' Ejecuta la base
        MyBase.New(en, ini)

    End Sub

#End Region

#Region "Métodos de la Colección"


    ''' <summary>
    ''' The lookup is fully delegated to the base class. The override exists so that the Implements
    ''' clause can map the interface member onto it. Every named property below goes through this
    ''' member, so any change made here affects all of them.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.CampoPorNombre
        Get
            Return (MyBase.CampoPorNombre(strnombreCampo))
        End Get
    End Property

    ''' <summary>
    ''' The id is a Short, so callers can pass values only from -32768 to 32767. Range checking and
    ''' the not-found result come from the base CampoPorId, because nothing is checked here.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.CampoPorId
        Get
            Return (MyBase.CampoPorId(id))
        End Get
    End Property

    ''' <summary>
    ''' Returns the base count unchanged, so it counts whatever fields the base loaded, not the
    ''' number of named properties declared in this class.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements ISollaRa.Textos.ClsCamposM198.NumeroCampos
        Get
            Return (MyBase.NumeroCampos())
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is created on every read, and only its C_TIPO198 member is used.
    ''' The sibling collections return C_TIPONOT and C_TIPOOBJ through the same pattern, so this
    ''' value is what tells this collection apart from them.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposM198.ConstanteAsociada
        Get
            Dim cc As New ClsConstantesCampos

            Return (cc.C_TIPO198)
        End Get
    End Property

    ''' <summary>
    ''' Each named property passes a literal that is identical to its own property name. If a
    ''' property is renamed, the literal must keep the name the base collection stores, or the
    ''' lookup returns whatever the base gives for an unknown name.
    ''' </summary>
    Public ReadOnly Property M198ClaveCodigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198ClaveCodigo
        Get
            Return (Me.CampoPorNombre("M198ClaveCodigo"))
        End Get

    End Property

    Public ReadOnly Property M198ClaveDeclarado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198ClaveDeclarado
        Get
            Return (Me.CampoPorNombre("M198ClaveDeclarado"))
        End Get

    End Property

    Public ReadOnly Property M198ClaveOperacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198ClaveOperacion
        Get
            Return (Me.CampoPorNombre("M198ClaveOperacion"))
        End Get

    End Property

    Public ReadOnly Property M198CodigoEmisor() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198CodigoEmisor
        Get
            Return (Me.CampoPorNombre("M198CodigoEmisor"))
        End Get

    End Property

    Public ReadOnly Property M198CodigoRelacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198CodigoRelacion
        Get
            Return (Me.CampoPorNombre("M198CodigoRelacion"))
        End Get

    End Property

    Public ReadOnly Property M198Dni() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Dni
        Get
            Return (Me.CampoPorNombre("M198Dni"))
        End Get

    End Property

    Public ReadOnly Property M198Domicilio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Domicilio
        Get
            Return (Me.CampoPorNombre("M198Domicilio"))
        End Get

    End Property

    Public ReadOnly Property M198EmisorCodigoPostal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198EmisorCodigoPostal
        Get
            Return (Me.CampoPorNombre("M198EmisorCodigoPostal"))
        End Get

    End Property

    ''' <summary>
    ''' The code and text forms of the issuer municipality are two separate lookups. Nothing here
    ''' keeps them consistent, so a caller that updates one must update the other itself.
    ''' </summary>
    Public ReadOnly Property M198EmisorMunicipio_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198EmisorMunicipio_Codigo
        Get
            Return (Me.CampoPorNombre("M198EmisorMunicipio_Codigo"))
        End Get

    End Property

    Public ReadOnly Property M198EmisorMunicipio_Texto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198EmisorMunicipio_Texto
        Get
            Return (Me.CampoPorNombre("M198EmisorMunicipio_Texto"))
        End Get

    End Property

    ''' <summary>
    ''' Province works like municipality: the _Codigo and _Texto fields are read independently of
    ''' each other.
    ''' </summary>
    Public ReadOnly Property M198EmisorProvincia_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198EmisorProvincia_Codigo
        Get
            Return (Me.CampoPorNombre("M198EmisorProvincia_Codigo"))
        End Get

    End Property

    Public ReadOnly Property M198EmisorProvincia_Texto() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198EmisorProvincia_Texto
        Get
            Return (Me.CampoPorNombre("M198EmisorProvincia_Texto"))
        End Get

    End Property

    Public ReadOnly Property M198FechaAdquisicion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198FechaAdquisicion
        Get
            Return (Me.CampoPorNombre("M198FechaAdquisicion"))
        End Get

    End Property

    Public ReadOnly Property M198Folio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Folio
        Get
            Return (Me.CampoPorNombre("M198Folio"))
        End Get

    End Property

    Public ReadOnly Property M198Hoja() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Hoja
        Get
            Return (Me.CampoPorNombre("M198Hoja"))
        End Get

    End Property

    ''' <summary>
    ''' M198Id and M198Id_operacion are distinct field names, and the lookup by name never confuses
    ''' one with the other.
    ''' </summary>
    Public ReadOnly Property M198Id() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Id
        Get
            Return (Me.CampoPorNombre("M198Id"))
        End Get

    End Property

    Public ReadOnly Property M198Id_operacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Id_operacion
        Get
            Return (Me.CampoPorNombre("M198Id_operacion"))
        End Get

    End Property

    Public ReadOnly Property M198Libro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Libro
        Get
            Return (Me.CampoPorNombre("M198Libro"))
        End Get

    End Property

    Public ReadOnly Property M198Nombre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Nombre
        Get
            Return (Me.CampoPorNombre("M198Nombre"))
        End Get

    End Property

    ''' <summary>
    ''' The final and initial title numbers are fetched separately, and their order is not checked.
    ''' A range with the final number below the initial one would pass through unchanged.
    ''' </summary>
    Public ReadOnly Property M198NumeroTitulo_Final() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198NumeroTitulo_Final
        Get
            Return (Me.CampoPorNombre("M198NumeroTitulo_Final"))
        End Get

    End Property

    Public ReadOnly Property M198NumeroTitulo_Inicial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198NumeroTitulo_Inicial
        Get
            Return (Me.CampoPorNombre("M198NumeroTitulo_Inicial"))
        End Get

    End Property

    ''' <summary>
    ''' The count of titles is a field of its own. It is not derived from the initial and final
    ''' title numbers.
    ''' </summary>
    Public ReadOnly Property M198NumeroTitulos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198NumeroTitulos
        Get
            Return (Me.CampoPorNombre("M198NumeroTitulos"))
        End Get

    End Property

    Public ReadOnly Property M198Origen() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Origen
        Get
            Return (Me.CampoPorNombre("M198Origen"))
        End Get

    End Property

    Public ReadOnly Property M198PoblacionRegistro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198PoblacionRegistro
        Get
            Return (Me.CampoPorNombre("M198PoblacionRegistro"))
        End Get

    End Property

    ''' <summary>
    ''' Total price and unit price are both stored fields. No multiplication by the title count
    ''' happens here, so all three can disagree unless the code that fills them keeps them aligned.
    ''' </summary>
    Public ReadOnly Property M198PrecioTotal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198PrecioTotal
        Get
            Return (Me.CampoPorNombre("M198PrecioTotal"))
        End Get

    End Property

    Public ReadOnly Property M198PrecioUnitario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198PrecioUnitario
        Get
            Return (Me.CampoPorNombre("M198PrecioUnitario"))
        End Get

    End Property

    Public ReadOnly Property M198Reduccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Reduccion
        Get
            Return (Me.CampoPorNombre("M198Reduccion"))
        End Get

    End Property

    Public ReadOnly Property M198Rendimiento() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Rendimiento
        Get
            Return (Me.CampoPorNombre("M198Rendimiento"))
        End Get

    End Property

    Public ReadOnly Property M198Representacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Representacion
        Get
            Return (Me.CampoPorNombre("M198Representacion"))
        End Get

    End Property

    Public ReadOnly Property M198TipoReduccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198TipoReduccion
        Get
            Return (Me.CampoPorNombre("M198TipoReduccion"))
        End Get

    End Property

    Public ReadOnly Property M198TipoValor() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198TipoValor
        Get
            Return (Me.CampoPorNombre("M198TipoValor"))
        End Get

    End Property

    Public ReadOnly Property M198Tomo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198Tomo
        Get
            Return (Me.CampoPorNombre("M198Tomo"))
        End Get

    End Property

    Public ReadOnly Property M198TomoSeccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198TomoSeccion
        Get
            Return (Me.CampoPorNombre("M198TomoSeccion"))
        End Get

    End Property

    Public ReadOnly Property M198ValorAdquisicion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198ValorAdquisicion
        Get
            Return (Me.CampoPorNombre("M198ValorAdquisicion"))
        End Get

    End Property

    ''' <summary>
    ''' Total and unit nominal value follow the same rule as the prices: each is read from its own
    ''' field and never computed from the other.
    ''' </summary>
    Public ReadOnly Property M198ValorNominalTotal() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198ValorNominalTotal
        Get
            Return (Me.CampoPorNombre("M198ValorNominalTotal"))
        End Get

    End Property

    Public ReadOnly Property M198ValorNominalUnitario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposM198.M198ValorNominalUnitario
        Get
            Return (Me.CampoPorNombre("M198ValorNominalUnitario"))
        End Get

    End Property

    ''' <summary>
    ''' Establecemos público el uso directo enumerador incluido en la clase base
    ''' </summary>
    Public Overloads Overrides Function GetEnumerator() As IEnumerator
        ' Returns the base enumerator, so For Each over this collection walks the base's loaded
        ' fields, not just the named ones above.
        Return (MyBase.GetEnumerator())
    End Function

#End Region

End Class
End Namespace

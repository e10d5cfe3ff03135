' Gives .NET and COM callers a typed view over one set of text fields. The base ClsCamposTextos is
' built from a DalneRel.ClsIni and holds the fields, and this class adds one read-only property
' per field name. Each named property calls CampoPorNombre with a fixed string, which goes to the
' override here and then to the base lookup, so the string, not the property name, picks the
' field. The lookup, count and enumeration members only pass through to the base, and
' ConstanteAsociada tags the set with C_TIPOHER.
Namespace Textos
<ComClass(ClsCamposDecHer.ClassId, ClsCamposDecHer.InterfaceId, ClsCamposDecHer.EventsId)> _
Public Class ClsCamposDecHer
    Inherits ClsCamposTextos
#Region "Declaraciones"
#Region "Guid´s"
    ' Para asignar GUID's a clases COM hay que definir en el proyecto
    ' su GUID, así como el de la interface y sus eventos
    ' Los valores se pueden generar con el programa Guidgen.exe 
    ' El GUID esta en formato 00000000-0000-0000-0000-000000000000 (clase, interface, eventos)

    ' Sobre los eventos un tipo COM debe definir dos interfaces:
    ' - Una de tipo dual o dispatch que incluya los métodos que el objeto exporta.
    ' - Otra interface dispinterface (dispatch solamente) donde se declaren 
    '   los eventos que el tipo expondrá.
    ' Definiremos un nuevo GUID y lo asignaremos a la interface de eventos.


    Public Const ClassId As String = "7435610c-1113-490f-b4ab-5575abd115b7"
    ''' <summary>
    ''' InterfaceId and EventsId feed the ComClass attribute together with ClassId, so the three
    ''' must stay distinct; changing any of them changes the identity COM clients were registered
    ''' against.
    ''' </summary>
    Public Const InterfaceId As String = "6edca0ae-88ab-4e90-954d-4c8cc727fb77"
    Public Const EventsId As String = "777312f4-2d48-449f-9e55-75326754b225"
#End Region
#End Region


#Region "Constructor"
    ''' <summary>
    ''' All setup is left to the base constructor; this class keeps no state of its own beyond what
    ''' the base holds.
    ''' </summary>
    Sub New(ByVal iniDecHer As DalneRel.ClsIni)


        MyBase.New(iniDecHer)


    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Passes straight to the base. The named properties below call CampoPorNombre without MyBase,
    ''' so any change made in this override also changes what every one of them returns.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Same pass-through as above, but keyed by a Short id instead of a name.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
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
    ''' A new ClsConstantesCampos is created on every read only to take C_TIPOHER from it, so each
    ''' read of this property allocates one object.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOHER

        End Get
    End Property

    ''' <summary>
    ''' Every DH property follows one pattern: the literal key must match the field name exactly as
    ''' the base looks it up. Renaming the property alone leaves the lookup unchanged, while editing
    ''' the string changes which field comes back.
    ''' </summary>
    Public ReadOnly Property DHConyuge() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHConyuge")


        End Get
    End Property

    Public ReadOnly Property DHEdad() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHEdad")


        End Get
    End Property

    Public ReadOnly Property DHEstado() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHEstado")


        End Get
    End Property

    Public ReadOnly Property DHFechaAut() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHFechaAut")


        End Get
    End Property

    Public ReadOnly Property DHFechaFac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHFechaFac")


        End Get
    End Property

    Public ReadOnly Property DHFechaNac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHFechaNac")


        End Get
    End Property

    Public ReadOnly Property DHLugarAut() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHLugarAut")


        End Get
    End Property

    Public ReadOnly Property DHLugarFac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHLugarFac")


        End Get
    End Property

    Public ReadOnly Property DHLugarNac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHLugarNac")


        End Get
    End Property

    Public ReadOnly Property DHMadre() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHMadre")


        End Get
    End Property

    Public ReadOnly Property DHMuniAut() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHMuniAut")


        End Get
    End Property

    Public ReadOnly Property DHMuniNac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHMuniNac")


        End Get
    End Property

    ''' <summary>
    ''' Like the others, this returns the ClsCampoTextos object itself, not a converted value.
    ''' </summary>
    Public ReadOnly Property DHNumeroPartes() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHNumeroPartes")


        End Get
    End Property

    Public ReadOnly Property DHObservaciones() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHObservaciones")


        End Get
    End Property

    Public ReadOnly Property DHPadre() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHPadre")


        End Get
    End Property

    Public ReadOnly Property DHPaisFac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHPaisFac")


        End Get
    End Property

    Public ReadOnly Property DHPaisNac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHPaisNac")


        End Get
    End Property

    Public ReadOnly Property DHProvAut() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHProvAut")


        End Get
    End Property

    Public ReadOnly Property DHProvFac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHProvFac")


        End Get
    End Property

    Public ReadOnly Property DHProvNac() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHProvNac")


        End Get
    End Property

    Public ReadOnly Property DHSexo() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHSexo")


        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilio() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHUltimoDomicilio")


        End Get
    End Property

    ''' <summary>
    ''' The DHUltimoDomicilio keys share a prefix but name separate fields, each looked up on its
    ''' own.
    ''' </summary>
    Public ReadOnly Property DHUltimoDomicilioPais() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHUltimoDomicilioPais")


        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioProv() As ClsCampoTextos
        Get
            Return CampoPorNombre("DHUltimoDomicilioProv")


        End Get
    End Property

#End Region


    ''' <summary>
    ''' Enumeration comes from the base, so For Each visits the fields the base holds, whether or
    ''' not they have a named property here.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator
    End Function
End Class
End Namespace

' Exposes the DH-prefixed text fields to COM clients through a ClsCamposTextos subclass that is
' built from a ClsIni. The base class holds the field data, and every named property resolves its
' field by passing a literal name to CampoPorNombre. That member is overridden here only to
' forward to the base, as are CampoPorId, NumeroCampos and GetEnumerator, so their results come
' unchanged from the base. ConstanteAsociada links the collection to C_TIPOHER in
' ClsConstantesCampos. The class keeps no state beyond what the base constructor receives.
Imports LorvaRa
Namespace Textos
    ''' <summary>
    ''' ClassId, InterfaceId and EventsId feed ComClass as the COM identifiers, so they must stay
    ''' stable for COM clients already registered against them.
    ''' </summary>
    <ComClass(ClsCamposDecHer.ClassId, ClsCamposDecHer.InterfaceId, ClsCamposDecHer.EventsId)> _
    Public Class ClsCamposDecHer
        Inherits ClsCamposTextos

        Public Const ClassId As String = "2DE90F88-9793-4D6C-B930-EB8678C904B3"
        Public Const InterfaceId As String = "711078B0-35AD-4883-9E32-9B9E36FE680D"
        Public Const EventsId As String = "B39ADA19-9CF0-407F-BB2A-D207243A732B"

        ''' <summary>
        ''' All initialisation happens in the base constructor from iniDecHer; nothing here runs
        ''' afterwards.
        ''' </summary>
        Public Sub New(ByVal iniDecHer As ClsIni)
            MyBase.New(iniDecHer)
        End Sub

#Region "_CampoPorNombre"

        ''' <summary>
        ''' The Overloads Overrides redeclaration puts this base member on the class itself, so
        ''' ComClass includes it in the COM interface; lookup behaviour is entirely the base's.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get

        End Property

#End Region

        ''' <summary>
        ''' Takes a Short id and forwards it unchanged, so any range checking is the base's.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
            Get
                Return MyBase.CampoPorId(id)
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
            Get
                Return MyBase.NumeroCampos
            End Get
        End Property

        ''' <summary>
        ''' A fresh ClsConstantesCampos is created on each read, and only its C_TIPOHER member is
        ''' returned.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Dim constantes As New ClsConstantesCampos()
                Return constantes.C_TIPOHER
            End Get
        End Property


        ''' <summary>
        ''' Each DH property passes its own name as a literal to CampoPorNombre, dispatched through
        ''' the override above; the literal, not the property name, is what selects the field.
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
        ''' <summary>
        ''' The Fecha, Lugar, Muni and Prov names carry Aut, Fac or Nac suffixes, and Pais carries
        ''' Fac and Nac; each is a separate literal lookup with no shared logic.
        ''' </summary>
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
        ''' <summary>
        ''' DHUltimoDomicilio, DHUltimoDomicilioPais and DHUltimoDomicilioProv are three independent
        ''' field names, not parts of one value.
        ''' </summary>
        Public ReadOnly Property DHUltimoDomicilio() As ClsCampoTextos
            Get
                Return CampoPorNombre("DHUltimoDomicilio")
            End Get
        End Property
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

        ''' <summary>
        ''' Returns the base's non-generic enumerator, so iteration yields Object items in the
        ''' base's order.
        ''' </summary>
        Public Overloads Overrides Function GetEnumerator() As IEnumerator

            Return MyBase.GetEnumerator()

        End Function

    End Class

End Namespace

' Exposes a fixed set of named text fields to COM clients by wrapping the ClsCamposTextos
' collection that the base class builds from a ClsIni. Each named property looks up its field by a
' literal name through CampoPorNombre, which this class overrides only to forward to the base. Id
' lookup, field count and enumeration are forwarded the same way. ConstanteAsociada ties the
' collection to the C_TIPOCOM value of ClsConstantesCampos. The ClsIni must be supplied at
' construction, because the class holds no field data of its own.
Imports LorvaRa

Namespace Textos

    ''' <summary>
    ''' ComClass uses ClassId, InterfaceId and EventsId as the COM class, interface and events
    ''' identifiers, so changing any of them breaks COM clients already registered against the old
    ''' ones.
    ''' </summary>
    <ComClass(ClsCamposCompVent.ClassId, ClsCamposCompVent.InterfaceId, ClsCamposCompVent.EventsId)> _
    Public Class ClsCamposCompVent

        Inherits ClsCamposTextos

        Public Const ClassId As String = "F79D9670-B2B2-40D6-8E39-3302233CC6A1"
        Public Const InterfaceId As String = "1F7C41CC-D262-4B53-94F5-CF08F3EC4459"
        Public Const EventsId As String = "D528B364-060D-4CFE-BFFF-410F7A4AC2B9"

        ''' <summary>
        ''' Hands the ClsIni straight to the base constructor, which owns all field data; this class
        ''' adds no state.
        ''' </summary>
        Public Sub New(ByVal iniCompVent As ClsIni)

            MyBase.New(iniCompVent)

        End Sub

#Region "_CampoPorNombre"

        ''' <summary>
        ''' Redeclaring the base member with Overloads Overrides makes it a member of this class, so
        ''' ComClass includes it in the generated COM interface; the getter itself only forwards to
        ''' the base.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
            Get
                Return MyBase.CampoPorNombre(strnombreCampo)
            End Get

        End Property

#End Region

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
        ''' Builds a new ClsConstantesCampos on each read and returns its C_TIPOCOM member, so every
        ''' read gives that same member's value.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String
            Get
                Dim constantes As New ClsConstantesCampos()
                Return constantes.C_TIPOCOM
            End Get
        End Property

        ''' <summary>
        ''' Each named property calls the overridden CampoPorNombre with a literal, so the literal
        ''' must match the field name exactly; renaming a property must not change its literal. The
        ''' fields come in _Codigo/_Descripcion pairs.
        ''' </summary>
        Public ReadOnly Property Adquisicion_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Adquisicion_Codigo")
            End Get
        End Property
        Public ReadOnly Property Adquisicion_Descripcion() As ClsCampoTextos
            Get
                Return CampoPorNombre("Adquisicion_Descripcion")
            End Get
        End Property
        Public ReadOnly Property Gastos_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Gastos_Codigo")
            End Get
        End Property
        Public ReadOnly Property Gastos_Descripcion() As ClsCampoTextos
            Get
                Return CampoPorNombre("Gastos_Descripcion")
            End Get
        End Property
        Public ReadOnly Property Posesion_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Posesion_Codigo")
            End Get
        End Property
        Public ReadOnly Property Posesion_Descripcion() As ClsCampoTextos
            Get
                Return CampoPorNombre("Posesion_Descripcion")
            End Get
        End Property
        Public ReadOnly Property PrecioFormaPago_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("PrecioFormaPago_Codigo")
            End Get
        End Property
        Public ReadOnly Property PrecioFormaPago_Descripcion() As ClsCampoTextos
            Get
                Return CampoPorNombre("PrecioFormaPago_Descripcion")
            End Get
        End Property
        Public ReadOnly Property PrecioMedioMercado_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("PrecioMedioMercado_Codigo")
            End Get
        End Property
        Public ReadOnly Property PrecioMedioMercado_Descripcion() As ClsCampoTextos
            Get
                Return CampoPorNombre("PrecioMedioMercado_Descripcion")
            End Get
        End Property
        Public ReadOnly Property Responsabilidad_Codigo() As ClsCampoTextos
            Get
                Return CampoPorNombre("Responsabilidad_Codigo")
            End Get
        End Property
        Public ReadOnly Property Responsabilidad_Descripcion() As ClsCampoTextos
            Get
                Return CampoPorNombre("Responsabilidad_Descripcion")
            End Get
        End Property

        ''' <summary>
        ''' Forwards to the base enumerator. It is non-generic, so For Each yields Object items that
        ''' callers must cast to ClsCampoTextos.
        ''' </summary>
        Public Overloads Overrides Function GetEnumerator() As IEnumerator

            Return MyBase.GetEnumerator()

        End Function

    End Class

End Namespace

' Wraps the ClsCamposTextos field collection and exposes it to COM for the kind of text identified
' by ClsConstantesCampos.C_TIPOCOM. Construction passes the link object and the ini reader
' straight to the base class, which holds all shared state. The generic members (lookup by name,
' lookup by id, count, enumeration) only forward to the base implementation. Each named property
' resolves one field by calling CampoPorNombre with a fixed key string, so every read repeats the
' lookup and nothing is cached here.
Imports ISollaRa.Textos
Imports SollaRa.Textos
Imports IBelneTro

Namespace Textos
''' <summary>
''' The three GUIDs are, in order, the class, interface and events identifiers that
''' ComClassAttribute publishes; changing any of them breaks COM clients registered against the
''' current values.
''' </summary>
<ComClass("7F850966-1D9F-4C80-8594-AE2DFE1B4712", "16FE1C49-CC7E-4ED4-96F1-3244B0C50D6D", "D9CB2A5E-7A27-4E63-8BF6-C6226DB92E1C")> _
Public Class ClsCamposCompVent
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposCompVent

    ''' <summary>
    ''' Nothing is stored in this class; the link and the ini reader go to ClsCamposTextos
    ''' unchanged.
    ''' </summary>
    Sub New(en As ClsEnlaceLorvivex, iniCompVent As ClsIni)
        MyBase.New(en, iniCompVent)
    End Sub

#Region "CONSTANTES - PROPIEDADES"

    ''' <summary>
    ''' This override adds no logic and exists so the Implements clause can map the interface member
    ''' onto the base lookup; the named properties below call this member, so all of them go through
    ''' it.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' Returns the base count unchanged; unlike its neighbours it has no Implements clause, so the
    ''' interface does not reach it through this member.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Of the overridden members, this is the only one that yields a different result in each
    ''' sibling collection; a new ClsConstantesCampos is created on every read just to fetch
    ''' C_TIPOCOM.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOCOM
        End Get
    End Property

    ''' <summary>
    ''' Each named accessor passes a key that matches its own property name; renaming a property
    ''' does not change the key, and the key must match a field name the base lookup knows.
    ''' </summary>
    Public ReadOnly Property Adquisicion_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Adquisicion_Codigo
        Get
            Return CampoPorNombre("Adquisicion_Codigo")
        End Get
    End Property
    Public ReadOnly Property Adquisicion_Descripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Adquisicion_Descripcion
        Get
            Return CampoPorNombre("Adquisicion_Descripcion")
        End Get
    End Property
    Public ReadOnly Property Gastos_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Gastos_Codigo
        Get
            Return CampoPorNombre("Gastos_Codigo")
        End Get
    End Property
    Public ReadOnly Property Gastos_Descripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Gastos_Descripcion
        Get
            Return CampoPorNombre("Gastos_Descripcion")
        End Get
    End Property
    Public ReadOnly Property Posesion_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Posesion_Codigo
        Get
            Return CampoPorNombre("Posesion_Codigo")
        End Get
    End Property

    Public ReadOnly Property Posesion_Descripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Posesion_Descripcion
        Get
            Return CampoPorNombre("Posesion_Descripcion")
        End Get
    End Property

    ''' <summary>
    ''' The _Codigo and _Descripcion fields of each pair are looked up separately, so one can
    ''' resolve while the other does not.
    ''' </summary>
    Public ReadOnly Property PrecioFormaPago_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.PrecioFormaPago_Codigo
        Get
            Return CampoPorNombre("PrecioFormaPago_Codigo")
        End Get
    End Property

    Public ReadOnly Property PrecioFormaPago_Descripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.PrecioFormaPago_Descripcion
        Get
            Return CampoPorNombre("PrecioFormaPago_Descripcion")
        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.PrecioMedioMercado_Codigo
        Get
            Return CampoPorNombre("PrecioMedioMercado_Codigo")
        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Descripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.PrecioMedioMercado_Descripcion
        Get
            Return CampoPorNombre("PrecioMedioMercado_Descripcion")
        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Codigo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Responsabilidad_Codigo
        Get
            Return CampoPorNombre("Responsabilidad_Codigo")
        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Descripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposCompVent.Responsabilidad_Descripcion
        Get
            Return CampoPorNombre("Responsabilidad_Descripcion")
        End Get
    End Property

#End Region

#Region "METODOS"
    ''' <summary>
    ''' Only forwards to the base enumerator so the interface's GetEnumerator is satisfied; which
    ''' fields are produced, and in what order, is decided entirely by ClsCamposTextos.
    ''' </summary>
    Public Overloads Overrides Function GetEnumerator() As System.Collections.IEnumerator Implements ISollaRa.Textos.ClsCamposCompVent.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
#End Region

End Class
End Namespace

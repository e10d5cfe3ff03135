' Presents the text fields of one record kind as a COM-visible collection, built from the ClsIni
' object passed to the base constructor. Lookup by id, lookup by name, the field count and
' enumeration all forward unchanged to ClsCamposTextos, so their real behaviour lives there. Each
' typed property is a fixed field name sent through CampoPorNombre. ConstanteAsociada links the
' collection to the C_TIPOCOM value.
Imports System.Runtime.InteropServices
Imports LorvaRa

Namespace Textos
''' <summary>
''' The three GUIDs below fix the COM identity of the class, its interface and its events.
''' Registered clients bind to them, so they must stay stable and must not be reused by the sibling
''' collections.
''' </summary>
<ComClass(ClsCamposCompVent.ClassId, ClsCamposCompVent.InterfaceId, ClsCamposCompVent.EventsId)>
Public Class ClsCamposCompVent
    Inherits ClsCamposTextos

#Region "Implementación de etiquetas COM Visible"
    Public Const ClassId As String = "ba545c6b-250e-43bb-bff7-795dd28da5a7"
    Public Const InterfaceId As String = "b9cbc017-40db-4599-8ecf-6f18666ba879"
    Public Const EventsId As String = "08b8516a-c2fc-40ea-88a7-ee8054ef1ec7"
#End Region

#Region "Propiedades y métodos COM Visbile"

    ''' <summary>
    ''' Passes the ClsIni instance straight to the base. This class declares no fields, so all state
    ''' belongs to ClsCamposTextos.
    ''' </summary>
    Public Sub New(ByVal iniCompVent As ClsIni)
        MyBase.New(iniCompVent)
    End Sub

    ''' <summary>
    ''' Dispatch id 2 is pinned here so that late-bound clients calling CampoPorId by id keep
    ''' resolving it.
    ''' </summary>
    <DispId(2)> _
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The typed properties below call this through Me, so an override in a further subclass would
    ''' change every one of them.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is built on each read, and only its C_TIPOCOM member is used. The
    ''' sibling collections return C_TIPOHER and C_TIPOGES instead.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get

            Dim objConstCampos As New ClsConstantesCampos

            Return objConstCampos.C_TIPOCOM

        End Get
    End Property

    ''' <summary>
    ''' The literal must match the stored field name exactly. Adquisicion_Codigo resolves as
    ''' Me.CampoPorNombre("Adquisicion_Codigo"), then MyBase.CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property Adquisicion_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Adquisicion_Codigo")
        End Get
    End Property

    Public ReadOnly Property Adquisicion_Descripcion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Adquisicion_Descripcion")
        End Get
    End Property

    Public ReadOnly Property Gastos_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Gastos_Codigo")
        End Get
    End Property

    Public ReadOnly Property Gastos_Descripcion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Gastos_Descripcion")
        End Get
    End Property

    Public ReadOnly Property Posesion_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Posesion_Codigo")
        End Get
    End Property

    Public ReadOnly Property Posesion_Descripcion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Posesion_Descripcion")
        End Get
    End Property

    Public ReadOnly Property PrecioFormaPago_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PrecioFormaPago_Codigo")
        End Get
    End Property

    Public ReadOnly Property PrecioFormaPago_Descripcion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PrecioFormaPago_Descripcion")
        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PrecioMedioMercado_Codigo")
        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Descripcion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("PrecioMedioMercado_Descripcion")
        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Codigo() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Responsabilidad_Codigo")
        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Descripcion() As ClsCampoTextos
        Get
            Return Me.CampoPorNombre("Responsabilidad_Descripcion")
        End Get
    End Property

    ''' <summary>
    ''' Dispatch id -4 is the standard COM id for a collection's enumerator. It lets VB6 and script
    ''' clients use For Each, while the iteration comes from the base.
    ''' </summary>
    <DispId(-4)> _
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator()
    End Function


#End Region

End Class
End Namespace

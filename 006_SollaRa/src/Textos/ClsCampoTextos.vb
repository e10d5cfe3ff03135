' Holds the attributes of one text field as plain strings plus a numeric Id, as a member of a
' ClsCamposTextos collection. Each setter stores the new value and then raises the shared Cambio
' event with the field itself. That event is how the owning collection learns that it must persist
' the change. Getters only return the stored values; nothing is validated or converted.
Imports System.Runtime.InteropServices
Imports ISollaRa.Textos

Namespace Textos
<ComClass("CEE8C130-AA2B-4B9F-B6D3-8E9F72C7F88B", "1C591305-AB74-48E7-8FA8-03BEE08D229C", "AAC2FB69-03E9-400F-A92C-6B13607A9D09")> _
Public Class ClsCampoTextos
    Implements ISollaRa.Textos.ClsCampoTextos

#Region "Miembros"
    ''' <summary>
    ''' Set once at construction; the collection compares it with itself to decide whether a change
    ''' belongs to it.
    ''' </summary>
    Private _parent As ClsCamposTextos = Nothing
    Private _Id As Integer
    Private _Nombre As String
    Private _Descripcion As String
    Private _Valor As String
    Private _FormatoDefecto As String
    Private _Aspecto As String
    Private _Visible As String
    Private _TipoDefecto As String
    Private _CorrespondenciaAccessWord As String
    Private _CorrespondenciaAccessWeb As String

#End Region

#Region "Eventos"
    ''' <summary>
    ''' Because this event is Shared, a handler added by any collection hears changes from every
    ''' field of every collection, so handlers must filter by Parent.
    ''' </summary>
    Friend Shared Event Cambio(ByVal objeto As ClsCampoTextos)
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Friend keeps creation inside the assembly, where the collection builds fields while loading
    ''' the ini file.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsCamposTextos)
        _parent = parent
    End Sub
#End Region

#Region "Propiedades implementadas"
    Public ReadOnly Property Parent() As ISollaRa.Textos.ClsCamposTextos Implements ISollaRa.Textos.ClsCampoTextos.Parent
        Get
            Return _parent
        End Get
    End Property

    Public Property Id() As Integer Implements ISollaRa.Textos.ClsCampoTextos.Id
        Get
            Return _Id
        End Get
        Set(ByVal Value As Integer)
            ' The event fires after the assignment, so handlers read the new value; it fires even
            ' when the value is unchanged.
            _Id = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Nombre() As String Implements ISollaRa.Textos.ClsCampoTextos.Nombre
        Get
            Return _Nombre
        End Get
        Set(ByVal Value As String)
            _Nombre = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Descripcion() As String Implements ISollaRa.Textos.ClsCampoTextos.Descripcion
        Get
            Return _Descripcion
        End Get
        Set(ByVal Value As String)
            _Descripcion = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Valor() As String Implements ISollaRa.Textos.ClsCampoTextos.Valor
        Get
            Return _Valor
        End Get
        Set(ByVal Value As String)
            ' Valor is persisted under the field's Nombre in section Valores rather than under its
            ' Id, so it is looked up by whatever name the field has at save time.
            _Valor = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property FormatoDefecto() As String Implements ISollaRa.Textos.ClsCampoTextos.FormatoDefecto
        Get
            Return _FormatoDefecto
        End Get
        Set(ByVal Value As String)
            _FormatoDefecto = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Aspecto() As String Implements ISollaRa.Textos.ClsCampoTextos.Aspecto
        Get
            Return _Aspecto
        End Get
        Set(ByVal Value As String)
            _Aspecto = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property Visible() As String Implements ISollaRa.Textos.ClsCampoTextos.Visible
        Get
            Return _Visible
        End Get
        Set(ByVal Value As String)
            _Visible = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property TipoDefecto() As String Implements ISollaRa.Textos.ClsCampoTextos.TipoDefecto
        Get
            Return _TipoDefecto
        End Get
        Set(ByVal Value As String)
            _TipoDefecto = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property CorrespondenciaAccessWord() As String Implements ISollaRa.Textos.ClsCampoTextos.CorrespondenciaAccessWord
        Get
            Return _CorrespondenciaAccessWord
        End Get
        Set(ByVal Value As String)
            _CorrespondenciaAccessWord = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

    Public Property CorrespondenciaAccessWeb() As String Implements ISollaRa.Textos.ClsCampoTextos.CorrespondenciaAccessWeb
        Get
            Return _CorrespondenciaAccessWeb
        End Get
        Set(ByVal Value As String)
            _CorrespondenciaAccessWeb = Value : RaiseEvent Cambio(Me)
        End Set
    End Property

#End Region

End Class
End Namespace

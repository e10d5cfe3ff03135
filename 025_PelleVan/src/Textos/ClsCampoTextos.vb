' Holds one field of a ClsCamposTextos collection: an integer Id and a set of string attributes,
' including the Access-to-Word and Access-to-Web mappings. Every setter first stores the value and
' then raises the shared Cambio event with the instance as sender. A single handler can therefore
' track changes on every field, and assigning a value equal to the current one still raises the
' event.
Namespace Textos

Public Class ClsCampoTextos

    Protected _parent As ClsCamposTextos = Nothing
    ''' <summary>
    ''' Shared, so a handler attached once receives changes from all instances, and sender tells it
    ''' which field changed; Friend limits handlers to this assembly.
    ''' </summary>
    Friend Shared Event Cambio(ByVal sender As ClsCampoTextos)

    ''' <summary>
    ''' Only this assembly can create a field, and it must give the owning collection, which Parent
    ''' then exposes.
    ''' </summary>
    Friend Sub New(ByVal coleccion As ClsCamposTextos)
        _parent = coleccion
    End Sub

    Public ReadOnly Property Parent() As ClsCamposTextos
        Get
            Return _parent
        End Get
    End Property

    Private _Id As Int32
    Public Property Id() As Int32
        Get
            Return _Id
        End Get
        Set(value As Int32)
            _Id = value
            ' Raised after the new value is stored, so a handler reading sender.Id already sees
            ' it.
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Nombre As String
    Public Property Nombre() As String
        Get
            Return _Nombre
        End Get
        Set(value As String)
            _Nombre = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Descripcion As String
    Public Property Descripcion() As String
        Get
            Return _Descripcion
        End Get
        Set(value As String)
            _Descripcion = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _Valor As String
    Public Property Valor() As String
        Get
            Return _Valor
        End Get
        Set(value As String)
            _Valor = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _FormatoDefecto As String
    Public Property FormatoDefecto() As String
        Get
            Return _FormatoDefecto
        End Get
        Set(value As String)
            _FormatoDefecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property
    Private _Aspecto As String
    Public Property Aspecto() As String
        Get
            Return _Aspecto
        End Get
        Set(value As String)
            _Aspecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property
    ''' <summary>
    ''' Kept as a string exactly as assigned; it is not converted to or checked as a Boolean.
    ''' </summary>
    Private _Visible As String
    Public Property Visible() As String
        Get
            Return _Visible
        End Get
        Set(value As String)
            _Visible = value
            RaiseEvent Cambio(Me)
        End Set
    End Property
    Private _TipoDefecto As String
    Public Property TipoDefecto() As String
        Get
            Return _TipoDefecto
        End Get
        Set(value As String)
            _TipoDefecto = value
            RaiseEvent Cambio(Me)
        End Set
    End Property


    ''' <summary>
    ''' Stored as given, without validation, like the other string attributes.
    ''' </summary>
    Private _CorrespondenciaAccessWord As String
    Public Property CorrespondenciaAccessWord() As String
        Get
            Return _CorrespondenciaAccessWord
        End Get
        Set(value As String)
            _CorrespondenciaAccessWord = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

    Private _CorrespondenciaAccessWeb As String
    Public Property CorrespondenciaAccessWeb() As String
        Get
            Return _CorrespondenciaAccessWeb
        End Get
        Set(value As String)
            _CorrespondenciaAccessWeb = value
            RaiseEvent Cambio(Me)
        End Set
    End Property

End Class

End Namespace

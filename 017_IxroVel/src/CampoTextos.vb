' -----------------------------------------------------------
' Clase CampoTextos
' -----------------------------------------------------------


<ComClass(CampoTextos.ClassId, CampoTextos.InterfaceId, CampoTextos.EventsId)> _
Public Class CampoTextos

    ' -- Identificadores para el uso desde COM --
    Public Const ClassId As String = "b66b46ed-8b83-4c66-8853-7c4eb38ac63d"
    ''' <summary>
    ''' Together with ClassId and EventsId, this string feeds the ComClass attribute above, so COM
    ''' clients identify the class and its interfaces by these values; changing any of them breaks
    ''' clients registered against the old value.
    ''' </summary>
    Public Const InterfaceId As String = "f1782f0d-56ec-446c-8d3b-f39f12341cf3"
    Public Const EventsId As String = "1c9e88c8-910e-4db5-b640-13005e053a18"

    ''' <summary>
    ''' This is the wrapped library object. Every property below reads and writes straight through
    ''' to it, so this class keeps no field values of its own and each assignment lands in the
    ''' wrapped object at once.
    ''' </summary>
    Private _obj As PelleVan.Textos.ClsCampoTextos

    ''' <summary>
    ''' The constructor stores obj without checking it, so a Nothing argument makes every later
    ''' property access throw NullReferenceException. With no parameterless constructor, COM clients
    ''' cannot create this class themselves and instead receive instances from members such as
    ''' CampoPorId.
    ''' </summary>
    Public Sub New(obj As PelleVan.Textos.ClsCampoTextos)
        _obj = obj
    End Sub

    Public Property Aspecto() As String
        Get
            Return _obj.Aspecto
        End Get
        Set(ByVal Value As String)
            _obj.Aspecto = Value
        End Set
    End Property

    Public Property CorrespondenciaAccessWeb() As String
        Get
            Return _obj.CorrespondenciaAccessWeb
        End Get
        Set(ByVal Value As String)
            _obj.CorrespondenciaAccessWeb = Value
        End Set
    End Property

    Public Property CorrespondenciaAccessWord() As String
        Get
            Return _obj.CorrespondenciaAccessWord
        End Get
        Set(ByVal Value As String)
            _obj.CorrespondenciaAccessWord = Value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return _obj.Descripcion
        End Get
        Set(ByVal Value As String)
            _obj.Descripcion = Value
        End Set
    End Property

    Public Property FormatoDefecto() As String
        Get
            Return _obj.FormatoDefecto
        End Get
        Set(ByVal Value As String)
            _obj.FormatoDefecto = Value
        End Set
    End Property

    Public Property Id() As Integer
        Get
            Return _obj.Id
        End Get
        Set(ByVal Value As Integer)
            _obj.Id = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return _obj.Nombre
        End Get
        Set(ByVal Value As String)
            _obj.Nombre = Value
        End Set
    End Property

    Public ReadOnly Property Parent() As CamposTextos
        Get
            ' Unlike the string properties, the parent is passed through
            ' CastCacheHelper.CastCache, and its result must convert to CamposTextos. The property
            ' is read-only, so the parent cannot be reassigned through this class.
            Return CastCacheHelper.CastCache(_obj.Parent)
        End Get
    End Property

    Public Property TipoDefecto() As String
        Get
            Return _obj.TipoDefecto
        End Get
        Set(ByVal Value As String)
            _obj.TipoDefecto = Value
        End Set
    End Property

    Public Property Valor() As String
        Get
            Return _obj.Valor
        End Get
        Set(ByVal Value As String)
            _obj.Valor = Value
        End Set
    End Property

    Public Property Visible() As String
        Get
            Return _obj.Visible
        End Get
        Set(ByVal Value As String)
            _obj.Visible = Value
        End Set
    End Property

End Class

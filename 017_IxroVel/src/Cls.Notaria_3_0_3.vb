' Gives COM clients read and write access to one office record held in a ClsNotaria. Each String
' property forwards its get and set directly to the inner member of the same name. The wrapper
' does no conversion, validation or caching, so every value and every error comes straight from
' ClsNotaria. The only constructor takes the inner object, so an instance exists only when code
' already holding a ClsNotaria creates one.
Imports PelleVan

<ComClass(Notaria.ClassId, Notaria.InterfaceId, Notaria.EventsId)> _
Public Class Notaria

#Region "COM GUIDs"
    Public Const ClassId As String = "56ebedc8-8d00-4a47-a589-730d32185a42"
    Public Const InterfaceId As String = "8a507b7e-3ae9-4000-83b0-cd9895517288"
    Public Const EventsId As String = "5e1ec396-0312-466e-af35-98c3ceb024af"
#End Region

    ''' <summary>
    ''' All properties share this inner object. A write through this wrapper is visible to any other
    ''' code that holds the same ClsNotaria.
    ''' </summary>
    Private _obj As ClsNotaria

    ''' <summary>
    ''' There is no parameterless constructor, so COM clients cannot create this class on their own.
    ''' Passing Nothing defers the failure until the first property access.
    ''' </summary>
    Public Sub New(ByVal obj As ClsNotaria)
        _obj = obj
    End Sub

    ' PROPERTIES

    Public Property Barrio_Codigo() As String
        Get
            ' The getter and setter each touch the inner object on every call. Nothing is kept
            ' here, so a read after a write returns whatever ClsNotaria stores.
            Barrio_Codigo = _obj.Barrio_Codigo
        End Get
        Set(ByVal Value As String)
            _obj.Barrio_Codigo = Value
        End Set
    End Property

    Public Property Barrio_Nombre() As String
        Get
            Barrio_Nombre = _obj.Barrio_Nombre
        End Get
        Set(ByVal Value As String)
            _obj.Barrio_Nombre = Value
        End Set
    End Property

    Public Property Colegio() As String
        Get
            Colegio = _obj.Colegio
        End Get
        Set(ByVal Value As String)
            _obj.Colegio = Value
        End Set
    End Property

    Public Property Direccion() As String
        Get
            Direccion = _obj.Direccion
        End Get
        Set(ByVal Value As String)
            _obj.Direccion = Value
        End Set
    End Property

    Public Property Fax() As String
        Get
            Fax = _obj.Fax
        End Get
        Set(ByVal Value As String)
            _obj.Fax = Value
        End Set
    End Property

    Public Property Localidad_CodigoINE() As String
        Get
            Localidad_CodigoINE = _obj.Localidad_CodigoINE
        End Get
        Set(ByVal Value As String)
            _obj.Localidad_CodigoINE = Value
        End Set
    End Property

    Public Property Localidad_CodigoPostal() As String
        Get
            Localidad_CodigoPostal = _obj.Localidad_CodigoPostal
        End Get
        Set(ByVal Value As String)
            _obj.Localidad_CodigoPostal = Value
        End Set
    End Property

    Public Property Localidad_Nombre() As String
        Get
            Localidad_Nombre = _obj.Localidad_Nombre
        End Get
        Set(ByVal Value As String)
            _obj.Localidad_Nombre = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Nombre = _obj.Nombre
        End Get
        Set(ByVal Value As String)
            _obj.Nombre = Value
        End Set
    End Property

    Public Property Provincia_CodigoINE() As String
        Get
            Provincia_CodigoINE = _obj.Provincia_CodigoINE
        End Get
        Set(ByVal Value As String)
            _obj.Provincia_CodigoINE = Value
        End Set
    End Property

    Public Property Provincia_Nombre() As String
        Get
            Provincia_Nombre = _obj.Provincia_Nombre
        End Get
        Set(ByVal Value As String)
            _obj.Provincia_Nombre = Value
        End Set
    End Property

    Public Property Telefono() As String
        Get
            Telefono = _obj.Telefono
        End Get
        Set(ByVal Value As String)
            _obj.Telefono = Value
        End Set
    End Property

End Class

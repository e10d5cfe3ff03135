' Gives COM clients access to a list of notaries kept in a ClsNotarios. Each property except
' NumeroNotarios takes a notary number, intNumNotario, and forwards it unchanged with the get or
' set. Range checking and the numbering base belong to ClsNotarios, so callers should size their
' loops from NumeroNotarios.
Imports PelleVan

<ComClass(Notarios.ClassId, Notarios.InterfaceId, Notarios.EventsId)> _
Public Class Notarios

#Region "COM GUIDs"
    Public Const ClassId As String = "4bfde2b9-76d6-48cf-8ebf-1621e10dd030"
    Public Const InterfaceId As String = "1feeb141-90ab-4333-8198-246d29bdae61"
    Public Const EventsId As String = "06f4ef81-b08e-4f55-82bb-d3ab635ad3be"
#End Region

    ''' <summary>
    ''' This is the inner object whose indexed members every property reads and writes.
    ''' </summary>
    Private _obj As ClsNotarios

    ''' <summary>
    ''' An instance is built only around an existing ClsNotarios, and the argument is not checked.
    ''' </summary>
    Public Sub New(ByVal obj As ClsNotarios)
        _obj = obj
    End Sub

    ' PROPERTIES

    Public Property Direccion(ByVal intNumNotario As Integer) As String
        Get
            ' The index is passed through untouched. An out-of-range number behaves exactly as
            ' ClsNotarios handles it.
            Direccion = _obj.Direccion(intNumNotario)
        End Get
        Set(ByVal Value As String)
            _obj.Direccion(intNumNotario) = Value
        End Set
    End Property

    Public Property Fax(ByVal intNumNotario As Integer) As String
        Get
            Fax = _obj.Fax(intNumNotario)
        End Get
        Set(ByVal Value As String)
            _obj.Fax(intNumNotario) = Value
        End Set
    End Property

    Public Property Nombre(ByVal intNumNotario As Integer) As String
        Get
            Nombre = _obj.Nombre(intNumNotario)
        End Get
        Set(ByVal Value As String)
            _obj.Nombre(intNumNotario) = Value
        End Set
    End Property

    Public Property NombreCorto(ByVal intNumNotario As Integer) As String
        Get
            NombreCorto = _obj.NombreCorto(intNumNotario)
        End Get
        Set(ByVal Value As String)
            _obj.NombreCorto(intNumNotario) = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the only property without an index. It is the count callers use to bound the notary
    ''' numbers.
    ''' </summary>
    Public ReadOnly Property NumeroNotarios() As Integer
        Get
            NumeroNotarios = _obj.NumeroNotarios
        End Get
    End Property

    Public Property Residencia(ByVal intNumNotario As Integer) As String
        Get
            Residencia = _obj.Residencia(intNumNotario)
        End Get
        Set(ByVal Value As String)
            _obj.Residencia(intNumNotario) = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other indexed properties, this one has no setter, so COM clients cannot change
    ''' the value.
    ''' </summary>
    Public ReadOnly Property RutaSello(ByVal intNumNotario As Integer) As String
        Get
            RutaSello = _obj.RutaSello(intNumNotario)
        End Get
    End Property

    Public Property Sexo(ByVal intNumNotario As Integer) As String
        Get
            Sexo = _obj.Sexo(intNumNotario)
        End Get
        Set(ByVal Value As String)
            _obj.Sexo(intNumNotario) = Value
        End Set
    End Property

    Public Property Telefono(ByVal intNumNotario As Integer) As String
        Get
            Telefono = _obj.Telefono(intNumNotario)
        End Get
        Set(ByVal Value As String)
            _obj.Telefono(intNumNotario) = Value
        End Set
    End Property

End Class

' Exposes a group of folder-related text settings to COM clients by forwarding every property to
' the ClsCarpetasDocUni given to the constructor. The wrapper keeps no value of its own, so a read
' returns the inner object's current value and a write goes straight into it. Its only constructor
' takes that inner object, so COM code cannot create this class directly and must receive an
' instance built by .NET code.
Imports PelleVan

''' <summary>
''' The three GUIDs in this attribute must stay identical to ClassId, InterfaceId and EventsId
''' below.
''' </summary>
<ComClass("fb309d57-5b19-4764-aec6-35573bf9873c", "03920db1-3685-4ce7-b04b-b9cf4d0f430f", "753e4c38-a0a7-4ced-9f32-c5f95adfb2d4")> _
Public Class CarpetasDocUni

#Region "GUIDs COM"

    ' Estos GUIDs proporcionan la identidad COM de esta clase 
    ' y de sus interfaces COM. Si los cambia, los clientes existentes ya 
    ' no serán capaces de tener acceso a la clase.
    Public Const ClassId As String = "fb309d57-5b19-4764-aec6-35573bf9873c"
    Public Const InterfaceId As String = "03920db1-3685-4ce7-b04b-b9cf4d0f430f"
    Public Const EventsId As String = "753e4c38-a0a7-4ced-9f32-c5f95adfb2d4"

#End Region

    Private _obj As ClsCarpetasDocUni
    ''' <summary>
    ''' No check is made on obj. Passing Nothing still builds the object, but then every later
    ''' property access throws NullReferenceException.
    ''' </summary>
    Sub New(obj As ClsCarpetasDocUni)
        _obj = obj
    End Sub

    Public Property DocumentosAdjuntos As String
        Get
            Return _obj.DocumentosAdjuntos
        End Get
        Set(value As String)
            _obj.DocumentosAdjuntos = value
        End Set
    End Property

    Public Property DocumentosUnidos As String
        Get
            Return _obj.DocumentosUnidos
        End Get
        Set(value As String)
            _obj.DocumentosUnidos = value
        End Set
    End Property

    Public Property Identidad As String
        Get
            Return _obj.Identidad
        End Get
        Set(value As String)
            _obj.Identidad = value
        End Set
    End Property

    ''' <summary>
    ''' This flag has no setter, so COM clients can read it but cannot change it through this
    ''' wrapper.
    ''' </summary>
    Public ReadOnly Property Identidad_SoloLectura As Boolean
        Get
            Return _obj.Identidad_SoloLectura
        End Get
    End Property

    Public Property Polizas As String
        Get
            Return _obj.Polizas
        End Get
        Set(value As String)
            _obj.Polizas = value
        End Set
    End Property

    Public Property ProtDigital As String
        Get
            Return _obj.ProtDigital
        End Get
        Set(value As String)
            _obj.ProtDigital = value
        End Set
    End Property

    Public Property ProtocolosDesde As String
        Get
            Return _obj.ProtocolosDesde
        End Get
        Set(value As String)
            _obj.ProtocolosDesde = value
        End Set
    End Property

    Public Property Raiz As String
        Get
            Return _obj.Raiz
        End Get
        Set(value As String)
            _obj.Raiz = value
        End Set
    End Property

    Public Property Testimonios As String
        Get
            Return _obj.Testimonios
        End Get
        Set(value As String)
            _obj.Testimonios = value
        End Set
    End Property

    Public Property SegundasCopias As String
        Get
            Return _obj.SegundasCopias
        End Get
        Set(value As String)
            _obj.SegundasCopias = value
        End Set
    End Property

End Class

' Wraps one printer configuration for COM clients, forwarding every property to the ClsImpresora
' handed to the constructor. Every value crosses the boundary as a String, and the wrapper neither
' validates nor converts it, so the text a client writes is exactly what the inner object
' receives. Impresoras returns instances of this type, and COM code cannot create one itself
' because the only constructor takes the inner object.
Imports PelleVan

<ComClass("1836db6d-42ee-48d0-9852-60dbb76dce3c", "2748ec98-2432-4472-a161-d9c67fdffcd2", "5e74cc87-53c5-4195-abbf-fe8241fcc496")> _
Public Class Impresora

#Region "GUIDs COM"

    ' Estos GUIDs proporcionan la identidad COM de esta clase 
    ' y de sus interfaces COM. Si los cambia, los clientes existentes ya 
    ' no serán capaces de tener acceso a la clase.
    Public Const ClassId As String = "1836db6d-42ee-48d0-9852-60dbb76dce3c"
    Public Const InterfaceId As String = "2748ec98-2432-4472-a161-d9c67fdffcd2"
    Public Const EventsId As String = "5e74cc87-53c5-4195-abbf-fe8241fcc496"

#End Region

    ''' <summary>
    ''' Set only in the constructor and never replaced, so one wrapper always stands for the same
    ''' inner printer object.
    ''' </summary>
    Private _obj As ClsImpresora
    ''' <summary>
    ''' Passing Nothing makes every later property access throw NullReferenceException.
    ''' </summary>
    Sub New(obj As ClsImpresora)
        _obj = obj
    End Sub

#Region "Command"
    ''' <summary>
    ''' A value set here is read back from the inner object, so the getter returns whatever form
    ''' ClsImpresora stores, not necessarily the text that was passed in.
    ''' </summary>
    Public Property Ascendente As String
        Get
            Return _obj.Ascendente
        End Get
        Set(value As String)
            _obj.Ascendente = value
        End Set
    End Property

    Public Property Bandeja As String
        Get
            Return _obj.Bandeja
        End Get
        Set(value As String)
            _obj.Bandeja = value
        End Set
    End Property

    Public Property Contador As String
        Get
            Return _obj.Contador
        End Get
        Set(value As String)
            _obj.Contador = value
        End Set
    End Property

    Public Property Duplex As String
        Get
            Return _obj.Duplex
        End Get
        Set(value As String)
            _obj.Duplex = value
        End Set
    End Property

    Public Property FirmaDebajoSello As String
        Get
            Return _obj.FirmaDebajoSello
        End Get
        Set(value As String)
            _obj.FirmaDebajoSello = value
        End Set
    End Property

    ''' <summary>
    ''' FolioRegistro and PreguntarFolioRegistro forward to separate inner members, and setting one
    ''' here does not touch the other.
    ''' </summary>
    Public Property FolioRegistro As String
        Get
            Return _obj.FolioRegistro
        End Get
        Set(value As String)
            _obj.FolioRegistro = value
        End Set
    End Property

    Public Property Guionar As String
        Get
            Return _obj.Guionar
        End Get
        Set(value As String)
            _obj.Guionar = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador is the only read-only member of this class. It cannot be changed from COM,
    ''' unlike Nombre and NombreOficial, which can be rewritten.
    ''' </summary>
    Public ReadOnly Property Identificador As String
        Get
            Return _obj.Identificador
        End Get
    End Property

    Public Property ImprimirIndubitada As String
        Get
            Return _obj.ImprimirIndubitada
        End Get
        Set(value As String)
            _obj.ImprimirIndubitada = value
        End Set
    End Property

    Public Property MantenerArancel As String
        Get
            Return _obj.MantenerArancel
        End Get
        Set(value As String)
            _obj.MantenerArancel = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre, NombreDoc and NombreOficial are independent strings, and setting one does not update
    ''' the others here.
    ''' </summary>
    Public Property Nombre As String
        Get
            Return _obj.Nombre
        End Get
        Set(value As String)
            _obj.Nombre = value
        End Set
    End Property

    Public Property NombreDoc As String
        Get
            Return _obj.NombreDoc
        End Get
        Set(value As String)
            _obj.NombreDoc = value
        End Set
    End Property

    Public Property NombreOficial As String
        Get
            Return _obj.NombreOficial
        End Get
        Set(value As String)
            _obj.NombreOficial = value
        End Set
    End Property

    Public Property Orden As String
        Get
            Return _obj.Orden
        End Get
        Set(value As String)
            _obj.Orden = value
        End Set
    End Property

    Public Property PreguntarFolioRegistro As String
        Get
            Return _obj.PreguntarFolioRegistro
        End Get
        Set(value As String)
            _obj.PreguntarFolioRegistro = value
        End Set
    End Property

    Public Property SaltoPaginasImpares As String
        Get
            Return _obj.SaltoPaginasImpares
        End Get
        Set(value As String)
            _obj.SaltoPaginasImpares = value
        End Set
    End Property

    ''' <summary>
    ''' Sello, SelloCopiaSimple, SelloDocumento and SelloNotaria each forward to their own inner
    ''' member, and none is derived from another in this class.
    ''' </summary>
    Public Property Sello As String
        Get
            Return _obj.Sello
        End Get
        Set(value As String)
            _obj.Sello = value
        End Set
    End Property

    Public Property SelloCopiaSimple As String
        Get
            Return _obj.SelloCopiaSimple
        End Get
        Set(value As String)
            _obj.SelloCopiaSimple = value
        End Set
    End Property

    Public Property SelloDocumento As String
        Get
            Return _obj.SelloDocumento
        End Get
        Set(value As String)
            _obj.SelloDocumento = value
        End Set
    End Property

    Public Property SelloNotaria As String
        Get
            Return _obj.SelloNotaria
        End Get
        Set(value As String)
            _obj.SelloNotaria = value
        End Set
    End Property

    Public Property SimpleComprimido As String
        Get
            Return _obj.SimpleComprimido
        End Get
        Set(value As String)
            _obj.SimpleComprimido = value
        End Set
    End Property

    ''' <summary>
    ''' An empty string is passed through unchanged, like every other value. The wrapper does not
    ''' treat "" as unset or substitute a default.
    ''' </summary>
    Public Property VerNormalFinCopia As String
        Get
            Return _obj.VerNormalFinCopia
        End Get
        Set(value As String)
            _obj.VerNormalFinCopia = value
        End Set
    End Property
#End Region


End Class

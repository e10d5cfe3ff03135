Imports PelleVan

''' <summary>
''' This class cannot be created from COM. It is only built from .NET code that holds a ClsImagenes.
''' </summary>
<ComClass("1fe33c9f-ac37-460e-b30e-64e5351c5362", "5c8dc80b-cfd9-452a-b8d8-c8d60a4cfcb7", "e9ec0759-6e59-4e35-b502-2010d9665d2a")> _
Public Class Imagenes

#Region "GUIDs COM"

    ' Estos GUIDs proporcionan la identidad COM de esta clase 
    ' y de sus interfaces COM. Si los cambia, los clientes existentes ya 
    ' no serán capaces de tener acceso a la clase.
    Public Const ClassId As String = "1fe33c9f-ac37-460e-b30e-64e5351c5362"
    Public Const InterfaceId As String = "5c8dc80b-cfd9-452a-b8d8-c8d60a4cfcb7"
    Public Const EventsId As String = "e9ec0759-6e59-4e35-b502-2010d9665d2a"

#End Region

    Private _obj As ClsImagenes
    Sub New(obj As ClsImagenes)
        _obj = obj
    End Sub

    ''' <summary>
    ''' All members are read-only, so image paths can only change inside the library.
    ''' </summary>
    Public ReadOnly Property Acc2Word As String
        Get
            Return _obj.Acc2Word
        End Get
    End Property

    ''' <summary>
    ''' The lower-case names cgn, lorvivex and sic are the names COM clients call. Renaming them
    ''' breaks callers that bind by name.
    ''' </summary>
    Public ReadOnly Property cgn As String
        Get
            Return _obj.cgn
        End Get
    End Property

    Public ReadOnly Property LogoLorvivex As String
        Get
            Return _obj.LogoNotarnet
        End Get
    End Property

    Public ReadOnly Property LogoLorvivexBN As String
        Get
            Return _obj.LogoNotarnetBN
        End Get
    End Property

    Public ReadOnly Property lorvivex As String
        Get
            Return _obj.notarnet
        End Get
    End Property

    Public ReadOnly Property SelloFax As String
        Get
            Return _obj.SelloFax
        End Get
    End Property

    Public ReadOnly Property sic As String
        Get
            Return _obj.sic
        End Get
    End Property

End Class

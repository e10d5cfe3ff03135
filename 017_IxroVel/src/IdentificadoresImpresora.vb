' Publishes ten read-only text values to COM clients, each read straight from the
' ClsIdentificadoresImpresora given to the constructor with no caching or conversion. Their names
' match, one for one, the ten named Impresora-typed properties of Impresoras.
Imports PelleVan

<ComClass("4716947c-8a67-43e5-9bb9-d48196c8d36c", "7ba422cf-1cc8-4389-8faa-ff05a249eda9", "d6483451-3157-4fee-8ebb-7c6ce4f408ee")> _
Public Class IdentificadoresImpresora

#Region "GUIDs COM"

    ' Estos GUIDs proporcionan la identidad COM de esta clase 
    ' y de sus interfaces COM. Si los cambia, los clientes existentes ya 
    ' no serán capaces de tener acceso a la clase.
    Public Const ClassId As String = "4716947c-8a67-43e5-9bb9-d48196c8d36c"
    Public Const InterfaceId As String = "7ba422cf-1cc8-4389-8faa-ff05a249eda9"
    Public Const EventsId As String = "d6483451-3157-4fee-8ebb-7c6ce4f408ee"

#End Region

    Private _obj As ClsIdentificadoresImpresora
    ''' <summary>
    ''' The only constructor needs the inner object, so instances come from .NET code. A Nothing
    ''' argument makes every getter throw NullReferenceException.
    ''' </summary>
    Sub New(obj As ClsIdentificadoresImpresora)
        _obj = obj
    End Sub

    ''' <summary>
    ''' None of these properties has a setter. An identifier can only be changed on the inner
    ''' object, and the next read here then returns the new value.
    ''' </summary>
    Public ReadOnly Property CopiaAutorizada As String
        Get
            Return _obj.CopiaAutorizada
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizadaElectronica As String
        Get
            Return _obj.CopiaAutorizadaElectronica
        End Get
    End Property

    Public ReadOnly Property CopiaSimple As String
        Get
            Return _obj.CopiaSimple
        End Get
    End Property

    Public ReadOnly Property Defecto As String
        Get
            Return _obj.Defecto
        End Get
    End Property

    Public ReadOnly Property Etiquetas As String
        Get
            Return _obj.Etiquetas
        End Get
    End Property

    Public ReadOnly Property Matriz As String
        Get
            Return _obj.Matriz
        End Get
    End Property

    Public ReadOnly Property Peticion As String
        Get
            Return _obj.Peticion
        End Get
    End Property

    Public ReadOnly Property Polizas As String
        Get
            Return _obj.Polizas
        End Get
    End Property

    Public ReadOnly Property Remision As String
        Get
            Return _obj.Remision
        End Get
    End Property

    Public ReadOnly Property Testimonio As String
        Get
            Return _obj.Testimonio
        End Get
    End Property

End Class

' Gives COM clients a fixed set of printer identifier strings, with one read-only property per
' identifier, each returning a literal equal to its own property name. None of these properties
' reads the parent's settings; the parent is only stored and reached through the hidden
' InisNotarnet property.
Imports System.Runtime.InteropServices
''' <summary>
''' The three GUID constants fix the COM identity of the class, its interface and its events
''' interface; changing them makes already registered clients see a different class.
''' </summary>
<ComClass(ClsIdentificadoresImpresora.ClassId, ClsIdentificadoresImpresora.InterfaceId, ClsIdentificadoresImpresora.EventsId)> _
Public Class ClsIdentificadoresImpresora
    Public Const ClassId As String = "1d8c4aae-f098-4ca9-8be5-e4b0dfd84121"
    Public Const InterfaceId As String = "ddb5fc20-20da-47d8-b493-30fb61d3e894"
    Public Const EventsId As String = "a217f1ee-2f7c-45e0-b07f-584afaa76605"

#Region " Variables privadas "
    Private _parent As EnlaceNotarnet = Nothing
#End Region

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' The returned text is the identifier itself, so editing a literal changes the value callers
    ''' receive even though the property name stays the same.
    ''' </summary>
    Public ReadOnly Property Defecto() As String
        Get
            Return "Defecto"
        End Get
    End Property

    Public ReadOnly Property Matriz() As String
        Get
            Return "Matriz"
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizada() As String
        Get
            Return "CopiaAutorizada"
        End Get
    End Property

    Public ReadOnly Property CopiaAutorizadaElectronica() As String
        Get
            Return "CopiaAutorizadaElectronica"
        End Get
    End Property

    Public ReadOnly Property CopiaSimple() As String
        Get
            Return "CopiaSimple"
        End Get
    End Property

    Public ReadOnly Property Peticion() As String
        Get
            Return "Peticion"
        End Get
    End Property

    Public ReadOnly Property Remision() As String
        Get
            Return "Remision"
        End Get
    End Property

    Public ReadOnly Property Etiquetas() As String
        Get
            Return "Etiquetas"
        End Get
    End Property

    Public ReadOnly Property Testimonio() As String
        Get
            Return "Testimonio"
        End Get
    End Property

    Public ReadOnly Property Polizas() As String
        Get
            Return "Polizas"
        End Get
    End Property

End Class

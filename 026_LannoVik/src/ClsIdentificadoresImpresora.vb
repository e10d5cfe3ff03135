Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

''' <summary>
''' These GUIDs must stay equal to the constants below, because COM clients bind to them.
''' </summary>
<Guid("CC94BF1A-7687-49AD-A1C4-406156C11D2E"), _
ComClass("CC94BF1A-7687-49AD-A1C4-406156C11D2E", "422A0CCA-2843-42EC-AACB-51EA8B933347", _
 "0B1B6F09-1DFD-42FE-B707-26AE32964B86")> _
Public Class ClsIdentificadoresImpresora

    Public Const ClassId As String = "CC94BF1A-7687-49AD-A1C4-406156C11D2E"
    Public Const InterfaceId As String = "422A0CCA-2843-42EC-AACB-51EA8B933347"
    Public Const EventsId As String = "0B1B6F09-1DFD-42FE-B707-26AE32964B86"


    Dim _parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Nombre que identifica la impresora por defecto
    ''' </summary>
    Public ReadOnly Property Defecto() As String
        Get
            Return "Defecto"
        End Get
    End Property
    ''' <summary>
    ''' Nombre que identifica la impresora marcada como matriz
    ''' </summary>
    Public ReadOnly Property Matriz() As String
        Get
            Return "Matriz"
        End Get
    End Property
    ''' <summary>
    ''' Nombre que identifica la impresora marcada como copia autorizada
    ''' </summary>
    Public ReadOnly Property CopiaAutorizada() As String
        Get
            Return "CopiaAutorizada"
        End Get
    End Property


    ''' <summary>
    ''' Nombre que identifica la impresora marcada como copia autorizada electrónica
    ''' </summary>
    Public ReadOnly Property CopiaAutorizadaElectronica() As String
        Get
            ' This name starts with the text of CopiaAutorizada, so a prefix or substring match
            ' would confuse the two.
            Return "CopiaAutorizadaElectronica"
        End Get
    End Property

    ''' <summary>
    ''' Nombre que identifica la impresora marcada como copia simpl
    ''' </summary>
    Public ReadOnly Property CopiaSimple() As String
        Get
            Return "CopiaSimple"
        End Get
    End Property
    ''' <summary>
    ''' Nombre que identifica la impresora marcada como petición
    ''' </summary>
    Public ReadOnly Property Peticion() As String
        Get
            Return "Peticion"
        End Get
    End Property
    ''' <summary>
    ''' Nombre que identifica la impresora marcada como remisión
    ''' </summary>
    Public ReadOnly Property Remision() As String
        Get
            Return "Remision"
        End Get
    End Property
    ''' <summary>
    ''' Nombre que identifica la impresora marcada como etiqueta
    ''' </summary>
    Public ReadOnly Property Etiquetas() As String
        Get
            Return "Etiquetas"
        End Get
    End Property
    ''' <summary>
    ''' Nombre que identifica la impresora marcada como testimonios
    ''' </summary>
    Public ReadOnly Property Testimonio() As String
        Get
            Return "Testimonio"
        End Get
    End Property
    ''' <summary>
    ''' Nombre que identifica la impresora marcada como pólizas
    ''' </summary>
    Public ReadOnly Property Polizas() As String
        Get
            Return "Polizas"
        End Get
    End Property

End Class

Option Strict On
Option Explicit On

''' <summary>
''' Each property returns fixed text equal to its own name and reads no INI entry, so the values are
''' the same on every workstation.
''' </summary>
<ComClass(ClsIdentificadoresImpresora.ClassId, ClsIdentificadoresImpresora.InterfaceId, ClsIdentificadoresImpresora.EventsId)> _
Public Class ClsIdentificadoresImpresora
    Implements IWelveMex.ClsIdentificadoresImpresora

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "6F15B779-DC3F-458E-A4B3-9BB990123A1C"
    Public Const EventsId As String = "AFAF6986-EE97-463E-A42E-A0A10D05C296"
    Public Const InterfaceId As String = "D48576AE-7CBC-46EB-AE0F-D41C2170360A"
#End Region

#Region "Declaraciones"
    '
    ' Publicador del que heredamos
    ' (No puede ser pizá un atributo público que devuelva el objeto publicador, ya que fué publicado como clase Friend)
    Private _parent As ClsEnlaceNotarnet
#End Region

#Region "Procedimientos internos"

    ''' <summary>Inicializador de la clase. Inicializa la referencia al objeto ClsEnlaceLorvivex publicador</summary>
    ''' <param name="parent">Publicador de la clase</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        ' Set the publisher reference
        _parent = parent

    End Sub

    ''' <summary>Hace que el acceso a la libreria de INIS sea mas corto en el código</summary>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Declaraciones Posibles tipos de impresoras"
    ''' <summary>
    ''' IMPRESORA por Defecto
    ''' </summary>
    Public ReadOnly Property Defecto() As String Implements IWelveMex.ClsIdentificadoresImpresora.Defecto
        Get
            ' Changing any of these strings changes the identifier every COM client receives.
            ' Values a client already holds would then no longer match.
            Return "Defecto"
        End Get
    End Property

    ''' <summary>
    ''' Papel Matriz
    ''' </summary>
    Public ReadOnly Property Matriz() As String Implements IWelveMex.ClsIdentificadoresImpresora.Matriz
        Get
            Return "Matriz"
        End Get
    End Property

    ''' <summary>
    ''' Copia Autorizada
    ''' </summary>
    Public ReadOnly Property CopiaAutorizada() As String Implements IWelveMex.ClsIdentificadoresImpresora.CopiaAutorizada
        Get
            Return "CopiaAutorizada"
        End Get
    End Property

    ''' <summary>
    ''' Copia Autorizada Electrónica
    ''' </summary>
    Public ReadOnly Property CopiaAutorizadaElectronica() As String Implements IWelveMex.ClsIdentificadoresImpresora.CopiaAutorizadaElectronica
        Get
            Return "CopiaAutorizadaElectronica"
        End Get
    End Property

    ''' <summary>
    ''' COPIA SIMPLE
    ''' </summary>
    Public ReadOnly Property CopiaSimple() As String Implements IWelveMex.ClsIdentificadoresImpresora.CopiaSimple
        Get
            Return "CopiaSimple"
        End Get
    End Property


    ''' <summary>
    ''' Petición de Nota Simple
    ''' </summary>
    Public ReadOnly Property Peticion() As String Implements IWelveMex.ClsIdentificadoresImpresora.Peticion
        Get
            Return "Peticion"
        End Get
    End Property

    ''' <summary>
    ''' Remision a Sede
    ''' </summary>
    Public ReadOnly Property Remision() As String Implements IWelveMex.ClsIdentificadoresImpresora.Remision
        Get
            Return "Remision"
        End Get
    End Property

    ''' <summary>
    ''' Impresión de Etiquetas
    ''' </summary>
    Public ReadOnly Property Etiquetas() As String Implements IWelveMex.ClsIdentificadoresImpresora.Etiquetas
        Get
            Return "Etiquetas"
        End Get
    End Property

    ''' <summary>
    ''' The returned text is exactly the property name, so "Testimonio" is singular and "Polizas" is
    ''' plural.
    ''' </summary>
    Public ReadOnly Property Testimonio() As String Implements IWelveMex.ClsIdentificadoresImpresora.Testimonio
        Get
            Return "Testimonio"
        End Get
    End Property

    Public ReadOnly Property Polizas() As String Implements IWelveMex.ClsIdentificadoresImpresora.Polizas
        Get
            Return "Polizas"
        End Get
    End Property
#End Region

End Class

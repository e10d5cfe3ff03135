Option Strict On
Option Explicit On

Imports System.IO

<ComClass(ClsCarpetasInstalar.ClassId, ClsCarpetasInstalar.InterfaceId, ClsCarpetasInstalar.EventsId)> _
Public Class ClsCarpetasInstalar
    Implements IWelveMex.ClsCarpetasInstalar

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "39CE102B-FDB6-4B00-9BC1-1F97586D9014"
    Public Const EventsId As String = "8DA18A27-75BD-4462-902A-D396E3A00773"
    Public Const InterfaceId As String = "F6CA1761-9B61-4C75-9F52-01DF0408E2D3"
#End Region

#Region "Declaraciones"
    '
    ' Publicador del que heredamos
    ' (No puede ser pizá un atributo público que devuelva el objeto publicador, ya que fué publicado como clase Friend)
    Private _Parent As ClsEnlaceNotarnet
#End Region

#Region "Procedimientos internos"

    ''' <summary>Inicializador de la clase. Inicializa la referencia al objeto ClsEnlaceLorvivex publicador</summary>
    ''' <param name="parent">Publicador de la clase</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        ' Set the publisher reference
        _Parent = parent
    End Sub

    ''' <summary>Hace que el acceso a la libreria de INIS sea mas corto en el código</summary>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Implementación de la interfaz: CarpetasInstalar"

    ''' <summary>
    ''' Every path in this class sits under RaizServidor\Instalar and is computed on each call. None
    ''' is checked or created.
    ''' </summary>
    Public ReadOnly Property Raiz() As String Implements IWelveMex.ClsCarpetasInstalar.Raiz
        Get
            '
            ' La raiz del directorio de instalación desde el Servidor
            '
            Return Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar")
        End Get
    End Property

    ''' <summary>
    ''' CV, Gestion, Textos and TextosInicio all lie under Instalar\Lorvivex. The others spell that
    ''' folder out from Raiz rather than building on CV, so renaming it in CV alone would split them
    ''' apart.
    ''' </summary>
    Public ReadOnly Property CV() As String Implements IWelveMex.ClsCarpetasInstalar.CV
        Get
            Return Path.Combine(Me.Raiz, "Lorvivex")
        End Get
    End Property

    Public ReadOnly Property DescargaLocal() As String Implements IWelveMex.ClsCarpetasInstalar.DescargaLocal
        Get
            Return Path.Combine(Raiz, "DescargaFTP")
        End Get
    End Property

    Public ReadOnly Property Gestion() As String Implements IWelveMex.ClsCarpetasInstalar.Gestion
        Get
            Return Path.Combine(Raiz, "Lorvivex\Gestion")
        End Get
    End Property

    Public ReadOnly Property Textos() As String Implements IWelveMex.ClsCarpetasInstalar.Textos
        Get
            Return Path.Combine(Raiz, "Lorvivex\Textos")
        End Get
    End Property

    Public ReadOnly Property TextosInicio() As String Implements IWelveMex.ClsCarpetasInstalar.TextosInicio
        Get
            Return Path.Combine(Raiz, "Lorvivex\Textos\Inicio")
        End Get
    End Property

    Public ReadOnly Property Inis() As String Implements IWelveMex.ClsCarpetasInstalar.Inis
        Get
            ' Inis sits directly under Instalar, not under Lorvivex.
            Return Path.Combine(Raiz, "Inis")
        End Get
    End Property
#End Region


End Class

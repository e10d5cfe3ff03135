Option Strict On
Option Explicit On



<ComClass(ClsCarpetasModelos.ClassId, ClsCarpetasModelos.InterfaceId, ClsCarpetasModelos.EventsId)> _
Public Class ClsCarpetasModelos
    Implements IWelveMex.ClsCarpetasModelos

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "E6E5D843-AF22-4C54-9D11-DB14D47E4120"
    Public Const EventsId As String = "D7071BB9-3CD5-4684-B3B0-A7F7E4D4F50C"
    Public Const InterfaceId As String = "4A863A18-B7A4-4B96-A189-A01A132DAEB2"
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

#Region "Implementación de la interfaz: Carpetas de modelos"

    ''' <summary>
    ''' Both properties use section "Otros" of the Lorvivex INI. A missing key returns an empty
    ''' string, and the folder is never checked for existence.
    ''' </summary>
    Public Property Raiz() As String Implements IWelveMex.ClsCarpetasModelos.Raiz
        '
        ' La carpeta de modelos se toma de la entrada "RutaModelos" de la sección "Otros"
        ' del ini de Lorvivex. La GUI se puede utilizar para cambiar esta ruta.
        '
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaModelos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaModelos", value)
        End Set
    End Property

    ''' <summary>
    ''' This key is separate from RutaPolizas in DocUni.inf, so the two policy folders can point to
    ''' different places.
    ''' </summary>
    Public Property Polizas() As String Implements IWelveMex.ClsCarpetasModelos.Polizas
        '
        ' La ruta de las pólizas de compraventa se toma de la entrada "RutaPolizasModelos"
        ' de la sección "Otros", para poder establecerla e introducir el cambio en el Servidor
        '
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaPolizasModelos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaPolizasModelos", value)
        End Set
    End Property
#End Region

End Class

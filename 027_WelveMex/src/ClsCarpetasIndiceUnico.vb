Option Compare Text
Option Explicit On

Imports System.IO

''' <summary>
''' Option Strict is off in this file. That is what lets the late-bound Path call on the
''' CreateObject result compile.
''' </summary>
<ComClass(ClsCarpetasIndiceUnico.ClassId, ClsCarpetasIndiceUnico.InterfaceId, ClsCarpetasIndiceUnico.EventsId)> _
Public Class ClsCarpetasIndiceUnico
    Implements IWelveMex.ClsCarpetasIndiceUnico

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "8C6B70B8-E485-4401-8AA1-1BE34424C0E2"
    Public Const EventsId As String = "AE736953-CD64-48F0-9159-F61A63E44AD3"
    Public Const InterfaceId As String = "2EB1A407-A39A-4A98-983B-1EF7C5ABB4E7"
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


    Public ReadOnly Property Raiz() As String Implements IWelveMex.ClsCarpetasIndiceUnico.Raiz
        Get
            ' Every folder here except Puesto and Instalacion is built from Carpetas.Datos.
            Return Path.Combine(_Parent.Carpetas.Datos, "IndiceUnico")
        End Get

    End Property

    Public ReadOnly Property Individualizado2006() As String Implements IWelveMex.ClsCarpetasIndiceUnico.Individualizado2006
        Get
            Return Path.Combine(Raiz, "Individualizado por Protocolo")
        End Get
    End Property

    Public ReadOnly Property Esquema2007Envio() As String Implements IWelveMex.ClsCarpetasIndiceUnico.Esquema2007Envio
        Get
            Return Path.Combine(Raiz, "Esquema2007Envio")
        End Get
    End Property

    Public ReadOnly Property Esquema2007Recepcion() As String Implements IWelveMex.ClsCarpetasIndiceUnico.Esquema2007Recepcion
        Get
            Return Path.Combine(Raiz, "Esquema2007Recepcion")
        End Get
    End Property

    Public ReadOnly Property NIU() As String Implements IWelveMex.ClsCarpetasIndiceUnico.NIU
        Get
            Return Path.Combine(Raiz, "NIU")
        End Get
    End Property

    Public ReadOnly Property NiuEsquema() As String Implements IWelveMex.ClsCarpetasIndiceUnico.NiuEsquema
        Get
            ' The backslash inside the second part is kept as written, giving
            ' Datos\IndiceUnico\NIU\EsquemaNIU.
            Return Path.Combine(Raiz, "NIU\EsquemaNIU")
        End Get
    End Property

    Public ReadOnly Property NiuOutPut() As String Implements IWelveMex.ClsCarpetasIndiceUnico.NiuOutPut
        Get
            Return Path.Combine(Raiz, "NIU\XMLs")
        End Get
    End Property

    Public ReadOnly Property PlantillasPDFSigno() As String Implements IWelveMex.ClsCarpetasIndiceUnico.PlantillasPDFSigno
        Get
            Return Path.Combine(_Parent.Carpetas.Datos, "PlantillasPDF_SIGNO")
        End Get

    End Property

    Public ReadOnly Property Instalacion() As String Implements IWelveMex.ClsCarpetasIndiceUnico.Instalacion
        Get
            ' The trailing backslash in the literal carries through, so unlike the other paths
            ' this one ends with a separator.
            Return Path.Combine(_Parent.Carpetas.RaizServidor, "Instalar\Lorvivex\Gestion\NIU\")
        End Get
    End Property

    ''' <summary>
    ''' Lookup order is: the CarpetaPuesto entry of the NiuServidor INI, then the Path of the
    ''' NIU_Lorvivex.NIULorvivex COM object, then Carpetas.Gestion.
    ''' </summary>
    Public Property Puesto() As String Implements IWelveMex.ClsCarpetasIndiceUnico.Puesto
        Get
            Dim strCarpet As String = ""

            ' Carpeta de puesto
            strCarpet = InisNotarnet.NiuServidor.ReadEntry("Parametros", "CarpetaPuesto", "")

            ' Si no se encuentra nada en el ini, utilizar la librería
            If strCarpet = "" Then
                ' A missing or failing COM object is ignored. strCarpet stays empty, so the
                ' Gestion fallback applies.
                Try
                    strCarpet = CStr(CreateObject("NIU_Lorvivex.NIULorvivex", "").Path)

                Catch exEx As Exception
                    ' No pasa nada...

                End Try
            End If


            ' Si no existe la carpeta de Puesto definida (p.ej en los puestos FaxSigno con NIU por defecto)
            ' Obtener la carpeta de Gestion de Lorvivex\Datos
            If strCarpet = "" Then strCarpet = _Parent.Carpetas.Gestion

            Return strCarpet
        End Get
        Set(ByVal value As String)
            ' Only the INI entry is written. The getter never stores the folders it finds by
            ' fallback, and writing an empty value sends the getter back to its fallbacks.
            InisNotarnet.NiuServidor.WriteEntry("Parametros", "CarpetaPuesto", value)
        End Set
    End Property

End Class

' Publishes the paragraph folder paths to COM clients. Raiz is read from and written to the
' Notarhis INI, in section "ruta" under key "ruta". Every other property joins a fixed subfolder
' name onto Raiz with Path.Combine. Nothing is stored in the class, so changing Raiz moves every
' derived folder at once.
Option Strict On
Option Explicit On

Imports System.IO

<ComClass(ClsCarpetasParrafos.ClassId, ClsCarpetasParrafos.InterfaceId, ClsCarpetasParrafos.EventsId)> _
Public Class ClsCarpetasParrafos
    Implements IWelveMex.ClsCarpetasParrafos

#Region "Compatibilidad VB6"
    ''' <summary>
    ''' These three GUIDs are how COM registration identifies the class and its interfaces, so
    ''' changing any of them breaks existing clients.
    ''' </summary>
    Public Const ClassId As String = "378B4C5E-89B2-45CF-B0DE-D2134C50ED54"
    Public Const EventsId As String = "7891C365-EB09-495B-97FF-1586B2E9B000"
    Public Const InterfaceId As String = "8C716C34-BB6E-4E56-A93B-DFA0FFE3D148"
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
            ' Forwards to the parent on each access without caching, so the constructor must have
            ' received a non-null parent.
            Return _Parent.InisNotarnet
        End Get
    End Property
#End Region

    Public Property Raiz() As String Implements IWelveMex.ClsCarpetasParrafos.Raiz
        Get
            ' A missing entry gives an empty string, and Path.Combine("", "AdvEsp") returns the
            ' bare relative "AdvEsp". The derived folders then resolve against the current
            ' directory.
            Return InisNotarnet.Notarhis.ReadEntry("ruta", "ruta", "")
        End Get
        Set(ByVal value As String)
            ' Writes the value as given, without checking that the folder exists or normalising
            ' it; the derived properties pick it up on their next read.
            InisNotarnet.Notarhis.WriteEntry("ruta", "ruta", value)
        End Set
    End Property


    Public ReadOnly Property AdvertenciasEspeciales() As String Implements IWelveMex.ClsCarpetasParrafos.AdvertenciasEspeciales
        Get
            ' Example: with Raiz "D:\Parrafos", this returns "D:\Parrafos\AdvEsp". Nothing checks
            ' that the folder exists.
            Return Path.Combine(Raiz, "AdvEsp")
        End Get
    End Property

    Public ReadOnly Property Campos() As String Implements IWelveMex.ClsCarpetasParrafos.Campos
        Get
            Return Path.Combine(Raiz, "Campos")
        End Get
    End Property

    Public ReadOnly Property Compraventas() As String Implements IWelveMex.ClsCarpetasParrafos.Compraventas
        Get
            Return Path.Combine(Raiz, "CompraVent")
        End Get
    End Property

    Public ReadOnly Property Fincas() As String Implements IWelveMex.ClsCarpetasParrafos.Fincas
        Get
            Return Path.Combine(Raiz, "Fincas")
        End Get
    End Property

    Public ReadOnly Property Fiscalidad() As String Implements IWelveMex.ClsCarpetasParrafos.Fiscalidad
        Get
            Return Path.Combine(Raiz, "Fiscal")
        End Get
    End Property

    Public ReadOnly Property Inmuebles() As String Implements IWelveMex.ClsCarpetasParrafos.Inmuebles
        Get
            Return Path.Combine(Raiz, "Inmueble")
        End Get
    End Property

    Public ReadOnly Property Respuestas() As String Implements IWelveMex.ClsCarpetasParrafos.Respuestas
        Get
            Return Path.Combine(Raiz, "Respuestas")
        End Get
    End Property

    Public ReadOnly Property Partes() As String Implements IWelveMex.ClsCarpetasParrafos.Partes
        Get
            ' The subfolder name is singular ("Parte") while the property name is plural, so
            ' callers must use the property rather than building the path themselves.
            Return Path.Combine(Raiz, "Parte")
        End Get
    End Property

    Public ReadOnly Property Sociedades() As String Implements IWelveMex.ClsCarpetasParrafos.Sociedades
        Get
            Return Path.Combine(Raiz, "Sociedad")
        End Get
    End Property

    Public ReadOnly Property Titularidad() As String Implements IWelveMex.ClsCarpetasParrafos.Titularidad
        Get
            Return Path.Combine(Raiz, "Titular")
        End Get
    End Property
    ''' <summary>
    ''' Unlike its siblings, the folder name here is the full property name rather than a short
    ''' form.
    ''' </summary>
    Public ReadOnly Property EncabezamientosyCierres() As String Implements IWelveMex.ClsCarpetasParrafos.EncabezamientosyCierres
        Get
            Return Path.Combine(Raiz, "EncabezamientosyCierres")
        End Get
    End Property

End Class

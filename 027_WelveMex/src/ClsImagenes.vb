Option Strict On
Option Explicit On

Imports System.IO


''' <summary>
''' Each property returns a file path only. Whether the file exists is never checked.
''' </summary>
<ComClass(ClsImagenes.ClassId, ClsImagenes.InterfaceId, ClsImagenes.EventsId)> _
Public Class ClsImagenes
    Implements IWelveMex.ClsImagenes

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "C0452C6C-DC6D-42FE-B092-4FC4B87CDB86"
    Public Const EventsId As String = "8BA87C7E-A846-4B23-8F87-A5B807B757F6"
    Public Const InterfaceId As String = "3C044647-FB00-4E2C-9D35-E2C5B764D419"
#End Region

#Region "Declaraciones"
    '
    'Publicador del que herdamos
    '(No puede ser un atributo público que devuelva el objeto publicador, ya que fué publicado como clase Friend)
    Private _parent As ClsEnlaceNotarnet
#End Region

#Region "Procedimientos internos"
    ''' <summary>Inicializador de la clase. Icicializador la referencia del objeto ClsEnlaceLorvivex anterior</summary>
    ''' <param name="parent">Publicador de la clase</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    ''' <summary>Hace que el acceso a la libreria de Inis. Sea mas corto en el codigo</summary>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Declaraciones"
    ''' <summary>
    ''' The property lorvivex points to sicc.bmp. The file sic.bmp belongs to the sic property.
    ''' </summary>
    Public ReadOnly Property lorvivex() As String Implements IWelveMex.ClsImagenes.lorvivex
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "sicc.bmp")
        End Get
    End Property

    Public ReadOnly Property sic() As String Implements IWelveMex.ClsImagenes.sic
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "sic.bmp")
        End Get
    End Property
    Public ReadOnly Property SelloFax() As String Implements IWelveMex.ClsImagenes.SelloFax
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "SelloFax.bmp")
        End Get
    End Property


    Public ReadOnly Property cgn() As String Implements IWelveMex.ClsImagenes.cgn
        Get
            ' cgn and LogoLorvivexBN are taken from Carpetas.Fax and the rest from
            ' Carpetas.Textos, so moving one folder affects only its own group.
            Return Path.Combine(_parent.Carpetas.Fax, "cgn.bmp")
        End Get
    End Property

    Public ReadOnly Property LogoLorvivex() As String Implements IWelveMex.ClsImagenes.LogoLorvivex
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "LogoLorvivex.bmp")
        End Get
    End Property


    Public ReadOnly Property Acc2Word() As String Implements IWelveMex.ClsImagenes.Acc2Word
        Get
            ' The file name AccAWord.bmp differs from the property name Acc2Word.
            Return Path.Combine(_parent.Carpetas.Textos, "AccAWord.bmp")
        End Get
    End Property

    Public ReadOnly Property LogoLorvivexBN() As String Implements IWelveMex.ClsImagenes.LogoLorvivexBN
        Get
            Return Path.Combine(_parent.Carpetas.Fax, "LogoLorvivexBN.bmp")
        End Get
    End Property

#End Region

End Class

' Builds full paths to bitmap files by joining a fixed file name onto a folder from the parent's
' Carpetas object, either Textos or Fax. Paths are recomputed on every read, so they follow any
' later change to those folders, and nothing checks that the file exists. A Nothing folder makes
' Path.Combine throw ArgumentNullException.
Imports System.IO
Imports System.Runtime.InteropServices

<ComClass(ClsImagenes.ClassId, ClsImagenes.InterfaceId, ClsImagenes.EventsId)> _
Public Class ClsImagenes
    Public Const ClassId As String = "9bbf7b7c-bd50-4b68-bf87-60a387307023"
    Public Const InterfaceId As String = "588175fd-1ac2-47fb-a88c-9e4a3cab81ef"
    Public Const EventsId As String = "e2773a3f-11d9-41f3-9e53-4b72d40419f0"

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
    ''' The file name need not match the property name: this property yields sicc.bmp, so a Textos
    ''' folder of C:\Textos gives C:\Textos\sicc.bmp.
    ''' </summary>
    Public ReadOnly Property notarnet() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "sicc.bmp")
        End Get
    End Property

    Public ReadOnly Property sic() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "sic.bmp")
        End Get
    End Property

    Public ReadOnly Property SelloFax() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "SelloFax.bmp")
        End Get
    End Property
    ''' <summary>
    ''' Uses the Fax folder rather than Textos, as LogoNotarnetBN also does.
    ''' </summary>
    Public ReadOnly Property cgn() As String
        Get
            Return Path.Combine(_parent.Carpetas.Fax, "cgn.bmp")
        End Get
    End Property
    Public ReadOnly Property LogoNotarnet() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "LogoNotarnet.bmp")
        End Get
    End Property

    Public ReadOnly Property Acc2Word() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "AccAWord.bmp")
        End Get
    End Property

    Public ReadOnly Property LogoNotarnetBN() As String
        Get
            Return Path.Combine(_parent.Carpetas.Fax, "LogoNotarnetBN.bmp")
        End Get
    End Property
End Class

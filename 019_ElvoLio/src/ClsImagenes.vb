' Builds full paths to bitmap files by combining a folder taken from the parent's Carpetas (Textos
' or Fax) with a fixed file name. Each path is recomputed on every access, so a change to the
' folder shows up at once. Nothing checks that the file exists.
Imports System.Runtime.InteropServices

<ComClass(ClsImagenes.ClassId, ClsImagenes.InterfaceId, ClsImagenes.EventsId)> _
Public Class ClsImagenes

    Public Const ClassId As String = "73614700-c916-49cb-9f7b-2718e19b8394"
    Public Const InterfaceId As String = "93a9fd06-26d7-4cc3-a338-9d487633a316"
    Public Const EventsId As String = "38d93143-b74e-4bbc-b90e-60ad42f09fea"

    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub

    <ComVisible(False)> Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' The file name differs from the property name: with Textos set to "T", this returns
    ''' "T\sicc.bmp". Path.Combine throws ArgumentNullException if the folder is Nothing.
    ''' </summary>
    Public ReadOnly Property notarnet() As String
        Get
            Return System.IO.Path.Combine(_parent.Carpetas.Textos, "sicc.bmp")
        End Get
    End Property

    Public ReadOnly Property sic() As String
        Get
            Return System.IO.Path.Combine(_parent.Carpetas.Textos, "sic.bmp")
        End Get
    End Property

    Public ReadOnly Property SelloFax() As String
        Get
            Return System.IO.Path.Combine(_parent.Carpetas.Textos, "SelloFax.bmp")
        End Get
    End Property

    ''' <summary>
    ''' Uses the Fax folder rather than Textos; LogoNotarnetBN does the same.
    ''' </summary>
    Public ReadOnly Property cgn() As String
        Get
            Return System.IO.Path.Combine(_parent.Carpetas.Fax, "cgn.bmp")
        End Get
    End Property

    Public ReadOnly Property LogoNotarnet() As String
        Get
            Return System.IO.Path.Combine(_parent.Carpetas.Textos, "LogoNotarnet.bmp")
        End Get
    End Property

    ''' <summary>
    ''' Returns AccAWord.bmp, whose spelling differs from the property name Acc2Word.
    ''' </summary>
    Public ReadOnly Property Acc2Word() As String
        Get
            Return System.IO.Path.Combine(_parent.Carpetas.Textos, "AccAWord.bmp")
        End Get
    End Property

    Public ReadOnly Property LogoNotarnetBN() As String
        Get
            Return System.IO.Path.Combine(_parent.Carpetas.Fax, "LogoNotarnetBN.bmp")
        End Get
    End Property

End Class

' Builds full paths to bitmap images by joining a fixed file name to one of the owner's folders:
' Fax for cgn and LogoNotarnetBN, and Textos for the rest. Paths are recomputed on each read from
' the current folder settings. Whether the file exists is not checked.
Imports System.IO
Imports System.Runtime.InteropServices

<ComClass("1F7FDA6F-7334-4948-AA63-30F8FC839D87", "D0BEAC5B-CF75-4EA7-85A3-9B7828302C38", "772BA084-4F77-4B26-BD63-6BC06FFD2444")> _
Public Class ClsImagenes
    Implements IPrileMex.IImagenes

#Region "Declaraciones variables internas"

    Private _parent As ClsEnlaceNotarnet = Nothing

#End Region

#Region "Inicializacion"

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

#End Region


#Region "Propiedades privadas"
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Miembros de la interfaz"

    ''' <summary>
    ''' Implements the interface member lorvivex and returns sicc.bmp; e.g. a Textos folder of
    ''' "C:\Textos" gives "C:\Textos\sicc.bmp". Property and file names differ here, so map by the
    ''' Implements clause.
    ''' </summary>
    ReadOnly Property notarnet() As String Implements IPrileMex.IImagenes.lorvivex
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "sicc.bmp")
        End Get
    End Property

    ReadOnly Property sic() As String Implements IPrileMex.IImagenes.sic
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "sic.bmp")
        End Get
    End Property

    ReadOnly Property SelloFax() As String Implements IPrileMex.IImagenes.SelloFax
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "SelloFax.bmp")
        End Get
    End Property

    ReadOnly Property cgn() As String Implements IPrileMex.IImagenes.cgn
        Get
            ' Built from the Fax folder rather than Textos, like LogoNotarnetBN below.
            Return Path.Combine(_parent.Carpetas.Fax, "cgn.bmp")
        End Get
    End Property

    ReadOnly Property LogoNotarnet() As String Implements IPrileMex.IImagenes.LogoLorvivex
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "LogoNotarnet.bmp")
        End Get
    End Property

    ReadOnly Property Acc2Word() As String Implements IPrileMex.IImagenes.Acc2Word
        Get
            ' The file name AccAWord.bmp differs from the property name Acc2Word.
            Return Path.Combine(_parent.Carpetas.Textos, "AccAWord.bmp")
        End Get
    End Property

    ReadOnly Property LogoNotarnetBN() As String Implements IPrileMex.IImagenes.LogoLorvivexBN
        Get
            Return Path.Combine(_parent.Carpetas.Fax, "LogoNotarnetBN.bmp")
        End Get
    End Property

#End Region

End Class

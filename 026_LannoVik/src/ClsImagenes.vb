' Builds full paths to bitmap files used as logos and stamps by joining a fixed file name to a
' folder supplied by the parent's Carpetas object. Most images live in the Textos folder, while
' cgn and LogoNotarnetBN use the Fax folder. Paths are recomputed on every call, so a folder
' change takes effect at once, and no property checks that the file exists.
Imports System.IO
Imports VelraNo.Imaging
Imports System.Runtime.InteropServices


<Guid("B24603F7-B399-4D5B-962F-5D41A4DE3AFA"), _
ComClass("B24603F7-B399-4D5B-962F-5D41A4DE3AFA", "42F17D95-4750-4350-9FDF-D6FB1AE4FF13", _
 "540941A4-24D4-4DAF-AB4C-EEA17C48779F")> _
Public Class ClsImagenes

    Public Const ClassId As String = "B24603F7-B399-4D5B-962F-5D41A4DE3AFA"
    Public Const InterfaceId As String = "42F17D95-4750-4350-9FDF-D6FB1AE4FF13"
    Public Const EventsId As String = "540941A4-24D4-4DAF-AB4C-EEA17C48779F"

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
    ''' Logo grande del fax
    ''' </summary>
    Public ReadOnly Property notarnet() As String
        Get
            ' The file is sicc.bmp rather than notarnet.bmp, so if Textos is C:\Textos this
            ' returns C:\Textos\sicc.bmp.
            Return Path.Combine(_parent.Carpetas.Textos, "sicc.bmp")
        End Get
    End Property
    ''' <summary>
    ''' Logo pequeño del fax
    ''' </summary>
    Public ReadOnly Property sic() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "sic.bmp")
        End Get
    End Property
    ''' <summary>
    ''' Sello de las cartas
    ''' </summary>
    Public ReadOnly Property SelloFax() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "SelloFax.bmp")
        End Get
    End Property
    ''' <summary>
    ''' No se para que sirve esto
    ''' </summary>
    Public ReadOnly Property cgn() As String
        Get
            ' This resolves against the Fax folder, unlike the Textos-based images above.
            Return Path.Combine(_parent.Carpetas.Fax, "cgn.bmp")
        End Get
    End Property
    ''' <summary>
    ''' Logo Habitual
    ''' </summary>
    Public ReadOnly Property LogoNotarnet() As String
        Get
            Return Path.Combine(_parent.Carpetas.Textos, "LogoNotarnet.bmp")
        End Get
    End Property
    ''' <summary>
    ''' Guardar en word
    ''' </summary>
    Public ReadOnly Property Acc2Word() As String
        Get
            ' The file name is AccAWord.bmp, which differs from the property name Acc2Word.
            Return Path.Combine(_parent.Carpetas.Textos, "AccAWord.bmp")
        End Get
    End Property
    Public ReadOnly Property LogoNotarnetBN() As String
        Get
            ' The black-and-white logo comes from the Fax folder, while LogoNotarnet comes from
            ' Textos.
            Return Path.Combine(_parent.Carpetas.Fax, "LogoNotarnetBN.bmp")
        End Get
    End Property
End Class

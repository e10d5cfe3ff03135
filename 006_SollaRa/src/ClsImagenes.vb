' Builds the full paths of bitmap files from the parent's Textos and Fax folders, computed on
' every read. Nothing checks that the files exist.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("8D2E2C50-6C4C-4A11-92D9-578E04AEE6BA", "BEC6D71B-769E-4C88-8F39-D0E23CB42306", "746D0A68-E68A-4B62-AF94-D09D68CEFE74")> _
Public Class ClsImagenes
    Implements ISollaRa.ClsImagenes

    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        Me._parent = parent
    End Sub
    Private _parent As ClsEnlaceLorvivex = Nothing

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As SollaRa.ClsInisNotarnet
        Get
            InisLorvivex = Me._parent.InisLorvivex
        End Get
    End Property

    Public ReadOnly Property lorvivex() As String Implements ISollaRa.ClsImagenes.lorvivex
        Get
            ' Property lorvivex points at sicc.bmp, not at a file named after the property; sic
            ' uses sic.bmp.
            Return Path.Combine(Me._parent.Carpetas.Textos, "sicc.bmp")
        End Get
    End Property

    Public ReadOnly Property sic() As String Implements ISollaRa.ClsImagenes.sic
        Get
            Return Path.Combine(Me._parent.Carpetas.Textos, "sic.bmp")
        End Get
    End Property

    Public ReadOnly Property SelloFax() As String Implements ISollaRa.ClsImagenes.SelloFax
        Get
            Return Path.Combine(Me._parent.Carpetas.Textos, "SelloFax.bmp")
        End Get
    End Property

    ''' <summary>
    ''' cgn and LogoLorvivexBN are taken from the Fax folder, and the other images from Textos.
    ''' </summary>
    Public ReadOnly Property cgn() As String Implements ISollaRa.ClsImagenes.cgn
        Get
            Return Path.Combine(Me._parent.Carpetas.Fax, "cgn.bmp")
        End Get
    End Property

    Public ReadOnly Property LogoLorvivex() As String Implements ISollaRa.ClsImagenes.LogoLorvivex
        Get
            Return Path.Combine(Me._parent.Carpetas.Textos, "LogoLorvivex.bmp")
        End Get
    End Property

    Public ReadOnly Property Acc2Word() As String Implements ISollaRa.ClsImagenes.Acc2Word
        Get
            ' The file name is AccAWord.bmp, though the property is Acc2Word.
            Return Path.Combine(Me._parent.Carpetas.Textos, "AccAWord.bmp")
        End Get
    End Property

    Public ReadOnly Property LogoLorvivexBN() As String Implements ISollaRa.ClsImagenes.LogoLorvivexBN
        Get
            Return Path.Combine(Me._parent.Carpetas.Fax, "LogoLorvivexBN.bmp")
        End Get
    End Property
End Class

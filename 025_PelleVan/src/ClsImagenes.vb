''' <summary>
''' Builds full paths to bitmap files by joining a fixed file name to one of the folders of the
''' parent ClsEnlaceNotarnet. Most use the Textos folder, while cgn and LogoNotarnetBN use Fax.
''' Paths are recomputed on every read, so they follow folder changes, and the file's existence is
''' not checked.
''' </summary>
Public Class ClsImagenes
  Private _parent As ClsEnlaceNotarnet = Nothing
  Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
    _parent = parent
  End Sub

  <System.Runtime.InteropServices.ComVisible(False)> _
  Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
    Get
      Return _parent.InisNotarnet
    End Get
  End Property

  Public ReadOnly Property notarnet() As String
    Get
      ' The notarnet property maps to sicc.bmp, and Acc2Word below maps to AccAWord.bmp, not to
      ' files named after them.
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

' Empty ClsHijo subclass; its constructor just passes the parent on.
Imports Microsoft.VisualBasic

Public Class ClsCarpetasDatosTrabajo
      Inherits ClsHijo

	Public Sub New(ByVal parent As ClsEnlaceLorvivex)
		MyBase.New(parent)
	End Sub

End Class

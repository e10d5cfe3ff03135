' ClsHijo subclass that passes the parent link to its base and keeps a caller-supplied string in a
' private field.
Imports Microsoft.VisualBasic
Imports System

Public Class ClsCarpetasNoResueltas
      Inherits ClsHijo

       Private strPropiedadesNoResueltas As String
	Public Sub New(ByVal parent As ClsEnlaceLorvivex, ByVal _strPropiedadesNoResueltas As String)
		MyBase.New(parent)
           Me.strPropiedadesNoResueltas = _strPropiedadesNoResueltas
       End Sub

   End Class

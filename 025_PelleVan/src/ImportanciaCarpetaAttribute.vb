''' <summary>
''' Marks a folder property with its importance: error, warning or ignore. It may appear at most
''' once per property and is inherited by overrides. The field's GenerarAviso default is always
''' replaced by the constructor argument.
''' </summary>
<AttributeUsage(AttributeTargets.Property, Inherited:=True, AllowMultiple:=False)> _
Public Class ImportanciaCarpetaAttribute
   Inherits Attribute

   <System.Runtime.InteropServices.Guid("6267B1B9-C4D9-4ACB-89BA-115D338E8CFD")> _
   Public Enum ImportanciaCarpetaEnum As Integer
      GenerarError = 0
      GenerarAviso = 1
      Ignorar = 2
   End Enum

   Private _ImportanciaCarpeta As ImportanciaCarpetaEnum = ImportanciaCarpetaEnum.GenerarAviso

   Public Sub New(ByVal importancia As ImportanciaCarpetaEnum)
      _ImportanciaCarpeta = importancia
   End Sub

   Public ReadOnly Property ImportanciaCarpeta() As ImportanciaCarpetaEnum
      Get
         Return _ImportanciaCarpeta
      End Get
   End Property

End Class

''' <summary>
''' Gives the paths of the model-template folders, stored in the Otros settings of the Notarnet ini
''' and reached through the ClsCarpetasENotarnet given at construction. Each property is tagged with
''' ImportanciaCarpeta: GenerarError for the root folder and Ignorar for the policies folder.
''' </summary>
Public Class ClsCarpetasModelos

   Friend Sub New(ByVal carpetasENotarnet As ClsCarpetasENotarnet)

      _carpetasENotarnet = carpetasENotarnet

   End Sub

   Private _carpetasENotarnet As ClsCarpetasENotarnet = Nothing

   <System.Runtime.InteropServices.ComVisible(False)> _
   Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
      Get
         Return _carpetasENotarnet.InisNotarnet
      End Get
   End Property

   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
   Public Property Raiz() As String
      Get
         Return InisNotarnet.Notarnet.Otros.RutaModelos
      End Get
      Set(ByVal Value As String)
         InisNotarnet.Notarnet.Otros.RutaModelos = Value
      End Set
   End Property

   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
  Public Property Polizas() As String
      Get
         Return InisNotarnet.Notarnet.Otros.RutaPolizasModelos
      End Get
      Set(ByVal Value As String)
         InisNotarnet.Notarnet.Otros.RutaPolizasModelos = Value
      End Set
   End Property


End Class

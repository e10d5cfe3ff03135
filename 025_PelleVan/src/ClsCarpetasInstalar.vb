''' <summary>
''' Installation folders are derived from RaizServidor and none is stored, so all of them follow any
''' change to the server root.
''' </summary>
Public Class ClsCarpetasInstalar

   ''' <summary>
   ''' Every property reads through the object passed here, so it must not be Nothing; paths are
   ''' recomputed from its RaizServidor on each read.
   ''' </summary>
   Friend Sub New(ByVal carpetasENotarnet As ClsCarpetasENotarnet)

      _carpetasENotarnet = carpetasENotarnet

   End Sub

   Private _carpetasENotarnet As ClsCarpetasENotarnet = Nothing

   ''' <summary>
   ''' Hidden from COM; it returns whatever Inis object the shared folders instance holds when read.
   ''' </summary>
   <System.Runtime.InteropServices.ComVisible(False)> _
   Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
      Get
         Return _carpetasENotarnet.InisNotarnet
      End Get
   End Property

   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
   Public ReadOnly Property Raiz() As String
      Get
         ' Example: RaizServidor "S:\Notaria" gives "S:\Notaria\Instalar", and Gestion then gives
         ' "S:\Notaria\Instalar\Notarnet\Gestion".
         Return System.IO.Path.Combine(_carpetasENotarnet.RaizServidor, "Instalar")
      End Get
   End Property

   ''' <summary>
   ''' Returns the same folder that Gestion, Textos and TextosInicio sit under, though they build
   ''' their paths from Raiz rather than from this property.
   ''' </summary>
   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
   Public ReadOnly Property CV() As String
      Get
         Return System.IO.Path.Combine(Raiz, "Notarnet")
      End Get
   End Property

   ''' <summary>
   ''' The only folder in this class that verification skips.
   ''' </summary>
   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
   Public ReadOnly Property DescargaLocal() As String
      Get
         Return System.IO.Path.Combine(Raiz, "DescargaFTP")
      End Get
   End Property

   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
   Public ReadOnly Property Gestion() As String
      Get
         ' The "Notarnet" segment is repeated here, so renaming it in CV alone would not move this
         ' folder.
         Return System.IO.Path.Combine(Raiz, "Notarnet\Gestion")
      End Get
   End Property

   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
   Public ReadOnly Property Textos() As String
      Get
         Return System.IO.Path.Combine(Raiz, "Notarnet\Textos")
      End Get
   End Property

   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
   Public ReadOnly Property TextosInicio() As String
      Get
         ' Builds its path from Raiz, not Textos, so the two must be changed together.
         Return System.IO.Path.Combine(Raiz, "Notarnet\Textos\Inicio")
      End Get
   End Property

   <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
   Public ReadOnly Property Inis() As String
      Get
         ' This is a sibling of Notarnet, not inside it: "S:\Notaria" gives
         ' "S:\Notaria\Instalar\Inis".
         Return System.IO.Path.Combine(Raiz, "Inis")
      End Get
   End Property

End Class

''' <summary>
''' Root object for the identity configuration. It takes a configuration directory and builds from
''' it a ClsInisNotarnet and the folder, file, notary and other sub-objects that share it. Setting
''' DirectorioRaizConf, from either constructor or later, rebuilds every sub-object. References
''' taken before such a change still point to the objects bound to the old configuration.
''' </summary>
Public Class ClsIdentidad
   Private _DirectorioRaizConf As String = Nothing
   Private _Inis As ClsInisNotarnet = Nothing
   Private _archivos As ClsArchivosIdentidad
   Private _carpetas As ClsCarpetasIdentidad
   Private _otros As ClsOtrosIdentidad
   Private _Notarios As ClsNotarios = Nothing
   Private _Notaria As ClsNotaria = Nothing

   Public Sub New()
      MyBase.New()

      Dim strDirectorio As String

      'OBTENCIÓN DEL DIRECTORIO DE CONFIGURACIÓN
      strDirectorio = ConfigurationPath.GetConfigurationDirectory()
  
      'IDENTIFICACIÓN DEL DIRECTORIO DE CONFIGURACION
      DirectorioRaizConf = strDirectorio

   End Sub
   Public Sub New(ByVal strDirRaizConf As String)
      MyBase.New()
      ' Only this constructor enables visual styles; the parameterless one leaves them as they
      ' are.
      System.Windows.Forms.Application.EnableVisualStyles()
      DirectorioRaizConf = strDirRaizConf

   End Sub

   Public ReadOnly Property Archivos As ClsArchivosIdentidad
      Get
         Return _archivos
      End Get
   End Property

   Public ReadOnly Property Carpetas As ClsCarpetasIdentidad
      Get
         Return _carpetas
      End Get
   End Property

   Public Property DirectorioRaizConf As String
      Get
         Return _DirectorioRaizConf
      End Get
      Set(value As String)
         _DirectorioRaizConf = value

         ' The ini object is created first because the sub-objects below are built from it;
         ' ClsArchivosIdentidad is the exception and receives this instance instead.
         _Inis = ClsInisNotarnet.NewInisNotarnet(_DirectorioRaizConf)

         _archivos = New ClsArchivosIdentidad(Me)
         _carpetas = New ClsCarpetasIdentidad(_Inis)
         _otros = New ClsOtrosIdentidad(_Inis)
         _Notarios = New ClsNotarios(_Inis)
         _Notaria = New ClsNotaria(_Inis)
      End Set
   End Property

   Public ReadOnly Property Notaria As ClsNotaria
      Get
         Return _Notaria
      End Get
   End Property

   Public ReadOnly Property Notarios As ClsNotarios
      Get
         Return _Notarios
      End Get
   End Property

   Public ReadOnly Property Otros As ClsOtrosIdentidad
      Get
         Return _otros
      End Get
   End Property
End Class

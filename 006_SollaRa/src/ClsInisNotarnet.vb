' Opens every ini file the application uses and keeps each one as a ClsIni field created through
' the link object's NtnLibFactory. Most files sit in the local directory passed to the
' constructor. ConfGeneral, Fax, Contadores and NiuServidor are placed using the RutaDatos and
' RutaFax entries of the Otros section in Notarnet.ini, so Notarnet must be opened first.
' ConfLocal lives in the user's application data folder and is seeded from a shared copy. Lista
' gathers all these objects by reflection.
Option Compare Text

Imports IBelneTro


<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class ClsInisNotarnet


  Private _en As ClsEnlaceLorvivex = Nothing
  ''' <summary>
  ''' These fields are Friend, not Public, which is why Lista's field scan has to include non-public
  ''' members to find them; any new ClsIni field joins Lista without further code.
  ''' </summary>
  Friend OPER As ClsIni = Nothing
  Friend Otorgant As ClsIni = Nothing
  Friend Prestamo As ClsIni = Nothing
  Friend Represen As ClsIni = Nothing
  Friend Sociedad As ClsIni = Nothing
  Friend Testam As ClsIni = Nothing
  Friend CompVent As ClsIni = Nothing
  Friend DecHer As ClsIni = Nothing
  Friend DocUni As ClsIni = Nothing
  Friend Escrit As ClsIni = Nothing
  Friend Legitimaciones As ClsIni = Nothing
  Friend ListaCausasComunicacion As ClsIni = Nothing
  Friend Listamar As ClsIni = Nothing
  Friend M198 As ClsIni = Nothing
  Friend Notarhis As ClsIni = Nothing
  Friend Notaria As ClsIni = Nothing
  Friend Notarnet As ClsIni = Nothing
  Friend Notaruta As ClsIni = Nothing
  Friend Objetos As ClsIni = Nothing
  Friend NiuServidor As ClsIni = Nothing
  Friend ConfGeneral As ClsIni = Nothing
  Friend ConfLocal As ClsIni = Nothing
  Friend Fax As ClsIni = Nothing
  Friend Contadores As ClsIni = Nothing
  Friend Serie As ClsIni = Nothing


  Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal strDirectorioLocal As String)

    _en = en

    If Not IO.Directory.Exists(strDirectorioLocal) Then
      Throw New Exception("El directorio de archivos ini de configuración no existe o no es accesible")
    End If

    ' Opened first because RutaDatos and RutaFax are read from it below.
    Notarnet = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Notarnet.ini"))
    DocUni = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "DOCUNI.ini"))
    ListaCausasComunicacion = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "LISTACAUSASCOMUNICACION.ini"))
    Listamar = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Listamar.ini"))
    Notarhis = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Notarhis.ini"))
    Notaruta = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Notaruta.ini"))
    Serie = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Serie.ini"))


    Dim strConfDir As String = ""

    Dim strRutaDatos As String = Notarnet.ReadEntry("Otros", "RutaDatos", "")
    If strRutaDatos = "" Then
      strConfDir = ""
    Else
      ' The configuration root is the parent of the data folder: RutaDatos C:\Datos\Notaria gives
      ' C:\Datos. An empty RutaDatos leaves the root empty.
      strConfDir = IO.Directory.GetParent(strRutaDatos).FullName
    End If

    ' This uses the data folder itself, not its parent. With an empty RutaDatos, Path.Combine
    ' returns just the file name, which is then resolved against the process's current directory.
    ConfGeneral = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strRutaDatos, "Configuraciongeneral.ini"))

    Dim strRutaFax As String = Notarnet.ReadEntry("Otros", "RutaFax", "")

    If strRutaFax = "" Then
      ' Without RutaFax the fax folder defaults to the root plus Fax, so the example above gives
      ' C:\Datos\Fax\Fax.ini and C:\Datos\Fax\impresor.ini.
      strRutaFax = IO.Path.Combine(strConfDir, "Fax")
    End If

    Fax = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strRutaFax, "Fax.ini"))
    Contadores = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strRutaFax, "impresor.ini"))

    ' Built under the configuration root, for example
    ' C:\Datos\Instalar\Notarnet\Gestion\NIU\NIU_Notarnet.
    NiuServidor = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strConfDir, "Instalar\Notarnet\Gestion\NIU\NIU_Notarnet"))


    ' Called before ConfLocal is opened because it may create the per-user folder and copy the
    ' shared file into it.
    Dim strPathConfiguracionLocal As String = GetPathConfiguracionLocal()

    ConfLocal = _en.NtnLibFactory.NewClsIni(strPathConfiguracionLocal)

    CompVent = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "CompVent.ini"))
    DecHer = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "DecHer.ini"))
    Escrit = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "ESCRIT.ini"))
    Legitimaciones = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Legitimaciones.ini"))
    M198 = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "M198.ini"))
    Notaria = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Notaria.ini"))
    Objetos = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Objetos.ini"))
    OPER = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "OPER.ini"))
    Otorgant = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "otorgant.ini"))
    Prestamo = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Prestamo.ini"))
    Represen = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Represen.ini"))
    Sociedad = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Sociedad.ini"))
    Testam = _en.NtnLibFactory.NewClsIni(IO.Path.Combine(strDirectorioLocal, "Testam.ini"))

  End Sub


  ''' <summary>
  ''' Returns the per-user ConfiguracionLocal.ini path under ApplicationData and creates its folder
  ''' when absent. Only when the user file does not exist yet does it copy the CommonApplicationData
  ''' file in as a starting point.
  ''' </summary>
  Private Function GetPathConfiguracionLocal() As String

    'carpeta en la que se guarda el fichero configuraciónLocal
    Dim strPathConfiguracionLocal As String = IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet\NotarnetConfig")

    If Not IO.Directory.Exists(strPathConfiguracionLocal) Then
      IO.Directory.CreateDirectory(strPathConfiguracionLocal)
    End If

    strPathConfiguracionLocal = IO.Path.Combine(strPathConfiguracionLocal, "ConfiguracionLocal.ini")

    If Not IO.File.Exists(strPathConfiguracionLocal) Then
      'intentado a copiar ficheros a donde deberán estar en distintas versiones de Windows ---- Datos comunes de todos los usarios

      Dim strPathConfLocalCompartido As String = IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Notarnet\Configuracion\ConfiguracionLocal.ini")

      If IO.File.Exists(strPathConfLocalCompartido) Then
        ' The copy only happens while the user file is missing, so later edits to the shared file
        ' never reach a user who already has one. Any copy error propagates out of the
        ' constructor.
        IO.File.Copy(strPathConfLocalCompartido, strPathConfiguracionLocal)
      End If
    End If

    ' The path is returned even when neither file existed, so ConfLocal can point at a file that
    ' is not on disk.
    Return strPathConfiguracionLocal

  End Function


  ''' <summary>
  ''' Collects every public, non-indexed instance property and every instance field whose declared
  ''' type is exactly ClsIni; a member declared as a derived class is skipped.
  ''' </summary>
  Public ReadOnly Property Lista() As Generic.List(Of IBelneTro.ClsIni)
    Get
      Dim result As New Generic.List(Of IBelneTro.ClsIni)
      Dim flags As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.GetProperty

      For Each info As Reflection.PropertyInfo In Me.GetType.GetProperties(flags)

        ' Of the properties declared here only Lista exists, and its type is a list, so for this
        ' class every object comes from the field loop.
        If info.PropertyType Is GetType(IBelneTro.ClsIni) AndAlso info.GetIndexParameters.Length <= 0 Then
          result.Add(info.GetValue(Me, Nothing))
        End If

      Next

      ' GetFields returns fields in no guaranteed order, so callers should not rely on any ini's
      ' position in the list. A field still Nothing is added as Nothing.
      For Each field As Reflection.FieldInfo In Me.GetType.GetFields(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        If field.FieldType Is GetType(IBelneTro.ClsIni) Then
          result.Add(field.GetValue(Me))
        End If
      Next

      Return result

    End Get


  End Property


End Class

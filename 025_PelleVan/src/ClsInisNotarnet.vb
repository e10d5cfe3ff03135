Option Compare Text

Imports IVelraNo_3_0_2

Public Class ClsInisNotarnet
    ''' <summary>
    ''' Cached instance handed out by NewInisNotarnet; every caller in the process gets this same
    ''' object, and so the same ini handles, until a different directory is requested.
    ''' </summary>
    Protected Shared _objInis As ClsInisNotarnet

    ''' <summary>
    ''' Returns the cached instance and builds a new one only when none exists yet or the requested
    ''' directory differs from the cached one. Under Option Compare Text the &lt;&gt; test ignores
    ''' case, so a path that differs only in letter case reuses the cached object. Calling New
    ''' directly does not go through this cache.
    ''' </summary>
    Public Shared Function NewInisNotarnet(strDirectorioLocal As String) As ClsInisNotarnet
        If _objInis Is Nothing OrElse _objInis._DirectorioRaizConf <> strDirectorioLocal Then _objInis = New ClsInisNotarnet(strDirectorioLocal)
        Return _objInis

    End Function


    ''' <summary>
    ''' Backing field for DirectorioRaizConf; it is empty only until a constructor runs the setter.
    ''' </summary>
    Private _DirectorioRaizConf As String = ""

    ''' <summary>
    ''' Both constructors assign through the DirectorioRaizConf setter, not the field, because the
    ''' setter builds every ini handle. Here the directory comes from
    ''' ConfigurationPath.GetConfigurationDirectory.
    ''' </summary>
    Public Sub New()
        Application.EnableVisualStyles()

        Dim DirConfNotarnet As String = ConfigurationPath.GetConfigurationDirectory
        DirectorioRaizConf = DirConfNotarnet
    End Sub
    ''' <summary>
    ''' Works like the parameterless constructor but takes the root directory from the caller;
    ''' NewInisNotarnet uses this one.
    ''' </summary>
    Public Sub New(strDirRaizConf As String)
        Application.EnableVisualStyles()
        DirectorioRaizConf = strDirRaizConf
    End Sub
    ''' <summary>
    ''' Each assignment rebuilds every ini handle, so setting it again points all properties at the
    ''' new location. A missing or unreadable directory is only logged. The handles are still
    ''' created and point at files that are not there.
    ''' </summary>
    Public Property DirectorioRaizConf As String
        Get
            Return _DirectorioRaizConf
        End Get
        Set(value As String)
            SimpleLog.Log("value = " & value)
            If Not IO.Directory.Exists(value) Then SimpleLog.Log("El directorio de archivos ini de configuración no existe o no es accesible")
            _DirectorioRaizConf = value

            ' Los directorios notarnet.ini/notaria.ini/OPER.ini/Notaruta.ini/Otorgant.ini/Prestamos.ini/Represen.ini/Sociedad.ini/Testam.ini/Escrit.ini se
            ' se almacenan en CommonApplicationData
            _Notarnet = New ClsLorvivexIni(IO.Path.Combine(value, "Notarnet.ini"))
            ' These handles, like Notarnet.ini above, resolve directly under the root directory.
            _DocUni = New ClsIni(IO.Path.Combine(value, "DOCUNI.ini"))
            _ListaCausasComunicacion = New ClsIni(IO.Path.Combine(value, "LISTACAUSASCOMUNICACION.ini"))
            _Listamar = New ClsIni(IO.Path.Combine(value, "Listamar.ini"))
            _Notarhis = New ClsIni(IO.Path.Combine(value, "Notarhis.ini"))
            _Notaruta = New ClsIni(IO.Path.Combine(value, "Notaruta.ini"))
            _Serie = New ClsIni(IO.Path.Combine(value, "Serie.ini"))


            Dim dirConf As String = ""
            ' RutaDatos is read through the Notarnet handle created a few lines above, so that
            ' assignment must stay before this one.
            Dim strPathNotarnet As String = Notarnet.Otros.RutaDatos
            If strPathNotarnet = "" Then
                dirConf = ""
            Else
                ' GetDirectoryName returns Nothing for a root path, and then dirConf stays empty.
                ' For RutaDatos X\Datos, dirConf becomes X. Configuraciongeneral.ini is then
                ' looked up inside X\Datos itself, while the Fax and NIU paths below are built
                ' from X.
                If System.IO.Path.GetDirectoryName(strPathNotarnet) Is Nothing Then
                Else
                    dirConf = System.IO.Path.GetDirectoryName(strPathNotarnet)
                End If
            End If

            'Configuración General
            _ConfGeneral = New ClsIni(IO.Path.Combine(strPathNotarnet, "Configuraciongeneral.ini"))


            'Fax.ini/Impresor.ini/Sello

            Dim strRutaFax As String = Notarnet.Otros.RutaFax
            ' With no RutaFax, the fax folder defaults to Fax under dirConf. If dirConf is also
            ' empty, Path.Combine gives just the relative name Fax.
            If strRutaFax = "" Then
                strRutaFax = IO.Path.Combine(dirConf, "Fax")
            End If


            ' Fax.ini and impresor.ini always share the same folder; impresor.ini backs the
            ' Contadores property.
            _Fax = New ClsIni(IO.Path.Combine(strRutaFax, "Fax.ini"))
            _Contadores = New ClsIni(IO.Path.Combine(strRutaFax, "impresor.ini"))

            'NiuServidor. Esto no es correcto, pero se ha dejado como estaba, para mantener compatibilidad con el programa que configuraba NOTARNET.
            _NiuServidor = New ClsIni(IO.Path.Combine(dirConf, "Instalar\Notarnet\Gestion\NIU\NIU_Notarnet"))


            'Configuracion Local
            Dim strPathConf As String = GetPathConfiguracionLocal()
            ' ConfLocal is per user. Resolving its path may create a folder and copy a seed file,
            ' so each assignment of DirectorioRaizConf can write to disk.
            _ConfLocal = New ClsIni(strPathConf)

            ' Los directorios CompVent.ini/DecHer.ini/Escrit.ini/Legitimaciones.ini/M198.ini/Notaria.ini/Objetos.ini/OPER.ini/Otorgant.ini/Prestamo.ini/Represen.ini/Sociedad.ini/Testam.ini
            ' están compartidos por todos los usuarios

            _CompVent = New ClsIni(IO.Path.Combine(value, "CompVent.ini"))
            ' This second group also resolves directly under the root directory.
            _DecHer = New ClsIni(IO.Path.Combine(value, "DecHer.ini"))
            _Escrit = New ClsIni(IO.Path.Combine(value, "ESCRIT.ini"))
            _Legitimaciones = New ClsIni(IO.Path.Combine(value, "Legitimaciones.ini"))
            _M198 = New ClsIni(IO.Path.Combine(value, "M198.ini"))
            _Notaria = New ClsIni(IO.Path.Combine(value, "Notaria.ini"))
            _Objetos = New ClsIni(IO.Path.Combine(value, "Objetos.ini"))
            _OPER = New ClsIni(IO.Path.Combine(value, "OPER.ini"))
            _Otorgant = New ClsIni(IO.Path.Combine(value, "otorgant.ini"))

            _Prestamo = New ClsIni(IO.Path.Combine(value, "Prestamo.ini"))
            _Represen = New ClsIni(IO.Path.Combine(value, "Represen.ini"))
            _Sociedad = New ClsIni(IO.Path.Combine(value, "Sociedad.ini"))
            _Testam = New ClsIni(IO.Path.Combine(value, "Testam.ini"))
            _NtnGarmeVia = New ClsIni(IO.Path.Combine(value, "NtnGarmeVia.ini"))


            ' Logs the resolved path of each handle. Each handle is dereferenced here, so all of
            ' them must be assigned above before these lines run.
            SimpleLog.Log("Notarnet.ini = " & _Notarnet.Path)
            SimpleLog.Log("DocUni.ini = " & _DocUni.Path)
            SimpleLog.Log("LISTACAUSASCOMUNICACION.ini = " & _ListaCausasComunicacion.Path)
            SimpleLog.Log("Listamar.ini = " & _Listamar.Path)
            SimpleLog.Log("Notarhis.ini = " & _Notarhis.Path)
            SimpleLog.Log("Notaruta.ini = " & _Notaruta.Path)
            SimpleLog.Log("Serie.ini = " & _Serie.Path)
            SimpleLog.Log("Configuraciongeneral.ini = " & _ConfGeneral.Path)
            SimpleLog.Log("Fax.ini = " & _Fax.Path)
            SimpleLog.Log("impresor.ini = " & _Contadores.Path)
            SimpleLog.Log("NiuServidor = " & _NiuServidor.Path)
            SimpleLog.Log("ConfiguracionLocal.ini = " & _ConfLocal.Path)
            SimpleLog.Log("CompVent.ini = " & _CompVent.Path)
            SimpleLog.Log("DecHer.ini = " & _DecHer.Path)
            SimpleLog.Log("ESCRIT.ini = " & _Escrit.Path)
            SimpleLog.Log("Legitimaciones.ini = " & _Legitimaciones.Path)
            SimpleLog.Log("M198.ini = " & _M198.Path)
            SimpleLog.Log("Notaria.ini = " & _Notaria.Path)
            SimpleLog.Log("Objetos.ini = " & _Objetos.Path)
            SimpleLog.Log("OPER.ini = " & _OPER.Path)
            SimpleLog.Log("otorgant.ini = " & _Otorgant.Path)
            SimpleLog.Log("Prestamo.ini = " & _Prestamo.Path)
            SimpleLog.Log("Represen.ini = " & _Represen.Path)
            SimpleLog.Log("Sociedad.ini = " & _Sociedad.Path)
            SimpleLog.Log("Testam.ini = " & _Testam.Path)
            SimpleLog.Log("NtnGarmeVia.ini = " & _NtnGarmeVia.Path)

        End Set
    End Property

    ''' <summary>
    ''' Builds the per-user path ApplicationData\Notarnet\NotarnetConfig\ConfiguracionLocal.ini and
    ''' creates the folder if needed. When the user has no copy yet, it seeds one from
    ''' CommonApplicationData\Notarnet\Configuracion; an existing user copy is left as it is. If
    ''' neither file exists, the returned path names a file that does not exist.
    ''' </summary>
    Private Function GetPathConfiguracionLocal() As String
        Dim strPathConfLocal As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet\NotarnetConfig")
        If Not IO.Directory.Exists(strPathConfLocal) Then IO.Directory.CreateDirectory(strPathConfLocal)
        strPathConfLocal = IO.Path.Combine(strPathConfLocal, "ConfiguracionLocal.ini")
        If Not IO.File.Exists(strPathConfLocal) Then
            Dim strPathNtn As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Notarnet\Configuracion\ConfiguracionLocal.ini")
            If IO.File.Exists(strPathNtn) Then
                ' File.Copy is called without overwrite; the existence test above means the target
                ' is absent at this point.
                IO.File.Copy(strPathNtn, strPathConfLocal)
            End If
        End If
        Return strPathConfLocal
    End Function


    '** OPER.INI **

    Private _OPER As ClsIni = Nothing
    ''' <summary>
    ''' These read-only properties return the handles built by the DirectorioRaizConf setter. A
    ''' caller that keeps a returned handle still holds the old one after the directory changes.
    ''' </summary>
    Public ReadOnly Property OPER As ClsIni
        Get
            Return _OPER
        End Get
    End Property

    '** otorgant.ini  *


    Private _Otorgant As ClsIni = Nothing
    Public ReadOnly Property Otorgant As ClsIni
        Get
            Return _Otorgant
        End Get
    End Property

    ' Prestamo.ini *


    Private _Prestamo As ClsIni = Nothing
    Public ReadOnly Property Prestamo As ClsIni
        Get
            Return _Prestamo
        End Get
    End Property

    ' Represen.ini *

    Private _Represen As ClsIni = Nothing
    Public ReadOnly Property Represen As ClsIni
        Get
            Return _Represen
        End Get
    End Property


    ' Sociedad.ini 

    Private _Sociedad As ClsIni = Nothing
    Public ReadOnly Property Sociedad As ClsIni
        Get
            Return _Sociedad
        End Get
    End Property

    ' notarnet.ini 

    Private _Notarnet As ClsLorvivexIni = Nothing
    ''' <summary>
    ''' Typed as ClsLorvivexIni rather than ClsIni. That is why Lista leaves it out, and why it
    ''' offers the Otros settings the setter reads.
    ''' </summary>
    Public ReadOnly Property Notarnet As ClsLorvivexIni
        Get
            Return _Notarnet
        End Get
    End Property

    ' Testam.ini 

    Private _Testam As ClsIni = Nothing
    Public ReadOnly Property Testam As ClsIni
        Get
            Return _Testam
        End Get
    End Property


    ' CompVent.ini *

    Private _CompVent As ClsIni = Nothing
    Public ReadOnly Property CompVent As ClsIni
        Get
            Return _CompVent
        End Get
    End Property


    ' DecHer.ini 

    Private _DecHer As ClsIni = Nothing
    Public ReadOnly Property DecHer As ClsIni
        Get
            Return _DecHer
        End Get
    End Property


    ' DOCUNI.ini 

    Private _DocUni As ClsIni = Nothing
    Public ReadOnly Property DocUni As ClsIni
        Get
            Return _DocUni
        End Get
    End Property


    ' ESCRIT.ini 

    Private _Escrit As ClsIni = Nothing
    Public ReadOnly Property Escrit As ClsIni
        Get
            Return _Escrit
        End Get
    End Property


    ' Legitimaciones.ini 

    Private _Legitimaciones As ClsIni = Nothing
    Public ReadOnly Property Legitimaciones As ClsIni
        Get
            Return _Legitimaciones
        End Get
    End Property


    ' LISTACAUSASCOMUNICACION.ini 

    Private _ListaCausasComunicacion As ClsIni = Nothing
    Public ReadOnly Property ListaCausasComunicacion As ClsIni
        Get
            Return _ListaCausasComunicacion
        End Get
    End Property

    ' Listamar.ini 

    Private _Listamar As ClsIni = Nothing
    Public ReadOnly Property Listamar As ClsIni
        Get
            Return _Listamar
        End Get
    End Property

    ' M198.ini 

    Private _M198 As ClsIni = Nothing
    Public ReadOnly Property M198 As ClsIni
        Get
            Return _M198
        End Get
    End Property


    ' Notarhis.ini 

    Private _Notarhis As ClsIni = Nothing
    Public ReadOnly Property Notarhis As ClsIni
        Get
            Return _Notarhis
        End Get
    End Property


    ' Notaria.ini  

    Private _Notaria As ClsIni = Nothing
    Public ReadOnly Property Notaria As ClsIni
        Get
            Return _Notaria
        End Get
    End Property

    ' Notaruta.ini 

    Private _Notaruta As ClsIni = Nothing
    Public ReadOnly Property Notaruta As ClsIni
        Get
            Return _Notaruta
        End Get
    End Property


    ' Objetos.ini  

    Private _Objetos As ClsIni = Nothing
    Public ReadOnly Property Objetos As ClsIni
        Get
            Return _Objetos
        End Get
    End Property


    'NiuServidor

    Private _NiuServidor As ClsIni = Nothing
    Public ReadOnly Property NiuServidor As ClsIni
        Get
            Return _NiuServidor
        End Get
    End Property


    'ConfiguracionGeneral

    Private _ConfGeneral As ClsIni = Nothing
    Public ReadOnly Property ConfGeneral As ClsIni
        Get
            Return _ConfGeneral
        End Get
    End Property

    'ConfiguracionLocal

    Private _ConfLocal As ClsIni = Nothing
    Public ReadOnly Property ConfLocal As ClsIni
        Get
            Return _ConfLocal
        End Get
    End Property

    'Fax.ini

    Private _Fax As ClsIni = Nothing
    Public ReadOnly Property Fax As ClsIni
        Get
            Return _Fax
        End Get
    End Property

    'impresor.ini

    Private _Contadores As ClsIni = Nothing
    Public ReadOnly Property Contadores As ClsIni
        Get
            Return _Contadores
        End Get
    End Property


    'Serie.ini

    Private _Serie As ClsIni = Nothing
    Public ReadOnly Property Serie As ClsIni
        Get
            Return _Serie
        End Get
    End Property

    'NtnGarmeVia.ini

    Private _NtnGarmeVia As ClsIni = Nothing
    Public ReadOnly Property NtnGarmeVia As ClsIni
        Get
            Return _NtnGarmeVia
        End Get
    End Property


    ''' <summary>
    ''' Builds a new list on each call by reflecting over the public instance properties. It keeps
    ''' those whose declared type is exactly ClsIni, so Notarnet, typed ClsLorvivexIni, is excluded,
    ''' and the order follows what GetProperties returns.
    ''' </summary>
    Public ReadOnly Property Lista() As List(Of ClsIni)
        Get
            Dim lIni As New List(Of ClsIni)

            Dim flags As System.Reflection.BindingFlags = Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.GetProperty
            Dim properties() As System.Reflection.PropertyInfo = Me.GetType.GetProperties(flags)


            For Each p As System.Reflection.PropertyInfo In properties

                ' Indexed properties are skipped because GetValue with no index arguments cannot
                ' read them.
                If p.PropertyType Is GetType(ClsIni) AndAlso p.GetIndexParameters.Length <= 0 Then
                    ' Adds whatever the property returns; a field never assigned would add
                    ' Nothing.
                    lIni.Add(p.GetValue(Me, Nothing))
                End If
            Next

            Return lIni


        End Get
    End Property

End Class

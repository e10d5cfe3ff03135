' Builds and caches a set of INI file wrappers for one configuration directory and exposes them to
' .NET and COM callers through IInisLorvivex. Setting DirectorioRaizConf, which both constructors
' do, creates every wrapper in one pass. Most files sit directly in that directory. Notarnet.ini
' is opened first because its Otros section supplies RutaDatos and RutaFax, from which the
' general, fax, counter and NIU paths are derived, and the local file comes from the user's
' application data folder. NewInisNotarnet keeps one shared instance per directory, Lista gathers
' the ClsIni-typed properties by reflection, and Option Compare Text makes the string comparisons
' here case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Imports IBelneTro
Imports IPrileMex

''' <summary>
''' These GUIDs identify the class and its interfaces to registered COM clients, so changing any
''' of them breaks existing registrations.
''' </summary>
<ComClass("D506421A-9B42-49B5-8993-02B6B4604D8D", "4C62B55A-F6F2-4FE6-98DC-E20B0419B33A", "4CB6756E-FBA3-4B4C-87BB-8CEB249C43F3")> _
Public Class ClsInisNotarnet
    Implements IInisLorvivex

    ''' <summary>
    ''' Shared cache used only by NewInisNotarnet; it holds the last instance built and is replaced,
    ''' not reused, when a different directory is requested.
    ''' </summary>
    Private Shared _objInis As ClsInisNotarnet

    ''' <summary>
    ''' Returns the cached instance when its directory matches strDirectorioLocal, otherwise builds
    ''' and caches a new one. Because of Option Compare Text the match ignores case, so "C:\Conf"
    ''' after "c:\conf" reuses the instance, while "C:\Conf\" does not, since the trailing separator
    ''' makes the strings differ. Only one directory is cached, so alternating between two
    ''' directories rebuilds every wrapper each time.
    ''' </summary>
    Public Shared Function NewInisNotarnet(ByVal strDirectorioLocal As String) As ClsInisNotarnet
        If _objInis Is Nothing OrElse _objInis._DirectorioRaizConf <> strDirectorioLocal Then
            ' Constructing runs the DirectorioRaizConf setter, so all INI wrappers are created
            ' before the instance is cached.
            _objInis = New ClsInisNotarnet(strDirectorioLocal)
        End If
        Return _objInis
    End Function
#Region "constructores"
    ''' <summary>
    ''' Takes the root directory from ConfigurationPath.GetConfigurationDirectory; assigning it
    ''' through the property rather than the field is what populates the wrappers.
    ''' </summary>
    Public Sub New()
        ' Turns on Windows Forms visual styles for the process so later dialogs use the current
        ' theme; this only takes effect if it runs before any window is created.
        System.Windows.Forms.Application.EnableVisualStyles()

        Dim directorioInis As String = ConfigurationPath.GetConfigurationDirectory

        DirectorioRaizConf = directorioInis
    End Sub

    ''' <summary>
    ''' Uses the caller's directory; as with the parameterless constructor, the property setter does
    ''' all the loading.
    ''' </summary>
    Public Sub New(ByVal strDirRaizConf As String)
        System.Windows.Forms.Application.EnableVisualStyles()

        DirectorioRaizConf = strDirRaizConf
    End Sub
#End Region

#Region "propiedades"


    ''' <summary>
    ''' Root directory from the most recent setter call; NewInisNotarnet compares against this field
    ''' directly.
    ''' </summary>
    Private _DirectorioRaizConf As String = ""
    ''' <summary>
    ''' These and the other ClsIni fields further down are assigned only in the DirectorioRaizConf
    ''' setter, which both constructors run, and are replaced wholesale whenever the directory is
    ''' set again.
    ''' </summary>
    Dim _OPER As ClsIni = Nothing
    Dim _Otorgant As ClsIni = Nothing
    Dim _Prestamo As ClsIni = Nothing
    Dim _Represen As ClsIni = Nothing
    Dim _Sociedad As ClsIni = Nothing

    Public Property DirectorioRaizConf() As String Implements IInisLorvivex.DirectorioRaizConf
        Get
            Return _DirectorioRaizConf
        End Get
        Set(ByVal value As String)
            ' One factory creates every ClsIni in this call; Notarnet.ini is the exception,
            ' wrapped by ClsNotarnetIni, which uses its own factory.
            Dim VelraNoFactory As New ClsVelraNoFactory

            ' The requested value is logged before it is checked, so the log records it even when
            ' the directory turns out to be missing.
            SimpleLog.Log("value = " & value)

            ' A missing or unreachable directory is only logged. Loading continues and the
            ' wrappers are still created for paths that may not exist, so callers should check
            ' Exists on a wrapper rather than assume its file was found.
            If Not IO.Directory.Exists(value) Then
                SimpleLog.Log("El directorio de archivos ini de configuración no existe o no es accesible")
            End If

            ' The field is stored before the files are opened. If a later step throws, the
            ' instance already reports the new directory while the wrappers not yet reached keep
            ' their previous values.
            _DirectorioRaizConf = value

            'notarnet.ini
            _Notarnet = New ClsNotarnetIni(IO.Path.Combine(value, "Notarnet.ini"))

            ' These files are resolved straight under the root directory; with value "C:\Conf",
            ' for example, DocUni opens "C:\Conf\DOCUNI.ini".
            _DocUni = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "DOCUNI.ini"))
            _ListaCausasComunicacion = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "LISTACAUSASCOMUNICACION.ini"))
            _Listamar = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Listamar.ini"))
            _Notarhis = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Notarhis.ini"))
            _Notaruta = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Notaruta.ini"))
            _Serie = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Serie.ini"))


            ' Notarnet.ini must already be wrapped at this point because RutaDatos is read from
            ' its Otros section; the value is read from the file now, not cached.
            Dim directorioConfiguraciongeneralIni As String = Notarnet.Otros.RutaDatos


            ' Parent folder of RutaDatos, used for the fax default and the NIU path. For RutaDatos
            ' "D:\App\Datos" it becomes "D:\App". An empty RutaDatos gives an empty parent, and
            ' GetDirectoryName returning Nothing for a root such as "D:\" leaves it empty too.
            Dim directorioConfigGeneral_Padre As String = ""

            If directorioConfiguraciongeneralIni = "" Then
                directorioConfigGeneral_Padre = ""
            Else
                If IO.Path.GetDirectoryName(directorioConfiguraciongeneralIni) IsNot Nothing Then
                    directorioConfigGeneral_Padre = IO.Path.GetDirectoryName(directorioConfiguraciongeneralIni)
                End If
            End If


            ' Configuraciongeneral.ini is taken from RutaDatos itself, not its parent, so
            ' "D:\App\Datos" gives "D:\App\Datos\Configuraciongeneral.ini". With an empty
            ' RutaDatos, Path.Combine yields the bare file name, which resolves against the
            ' process's current directory.
            _ConfGeneral = VelraNoFactory.NewClsIni(IO.Path.Combine(directorioConfiguraciongeneralIni, "Configuraciongeneral.ini"))

            ' When set, RutaFax names the folder that holds both Fax.ini and impresor.ini.
            Dim directorioFaxIni As String = Notarnet.Otros.RutaFax

            '2015-12-29 Nuevo IAE. Los iniFAX y Contadores están ahora en nueva ubicación para Win7
            'Comprobamos hasta qué punto están actualizados los directorios de instalación, para ver donde están los inis
            If directorioFaxIni = "" Then
                ' Fallback beside the data folder: with RutaDatos "D:\App\Datos" and no RutaFax
                ' the folder is "D:\App\Fax". If the parent is also empty, the result is the
                ' relative "Fax".
                directorioFaxIni = IO.Path.Combine(directorioConfigGeneral_Padre, "Fax")   'Sin valor, cogemos una ruta por defecto
            End If

            _Fax = VelraNoFactory.NewClsIni(IO.Path.Combine(directorioFaxIni, "Fax.ini"))

            ' The counters wrapper reads impresor.ini from the same folder as Fax.ini, so changing
            ' RutaFax moves both.
            _Contadores = VelraNoFactory.NewClsIni(IO.Path.Combine(directorioFaxIni, "impresor.ini"))

            ' The NIU path hangs off the parent of RutaDatos and is combined as given with no
            ' extension appended, e.g. "D:\App\Instalar\Notarnet\Gestion\NIU\NIU_Notarnet".
            _NiuServidor = VelraNoFactory.NewClsIni(IO.Path.Combine(directorioConfigGeneral_Padre, "Instalar\Notarnet\Gestion\NIU\NIU_Notarnet"))

            ' This call can create a folder and copy a file, so setting the directory touches the
            ' disk each time. Any exception it raises ends the setter before the wrappers that
            ' follow are reassigned.
            Dim rutaLocal As String = Me.GetPathConfiguracionLocal()
            Me._ConfLocal = VelraNoFactory.NewClsIni(rutaLocal)

            ' The remaining files again sit directly under the root directory.
            _CompVent = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "CompVent.ini"))
            _DecHer = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "DecHer.ini"))
            _Escrit = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "ESCRIT.ini"))
            _Legitimaciones = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Legitimaciones.ini"))
            _M198 = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "M198.ini"))
            _Notaria = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Notaria.ini"))
            _Objetos = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Objetos.ini"))
            _OPER = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "OPER.ini"))
            _Otorgant = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "otorgant.ini"))
            _Prestamo = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Prestamo.ini"))
            _Represen = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Represen.ini"))
            _Sociedad = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Sociedad.ini"))
            _Testam = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "Testam.ini"))
            _NtnGarmeVia = VelraNoFactory.NewClsIni(IO.Path.Combine(value, "NtnGarmeVia.ini"))


            'LOG
            SimpleLog.Log("Notarnet.ini = " & _Notarnet.Path)
            ' Each resolved path is logged, so a run's log shows which file every wrapper points
            ' at, including the derived and relative ones.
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
    ''' Returns the per-user ConfiguracionLocal.ini under the roaming application data folder and
    ''' creates its folder if needed. When the user has no copy yet, it seeds one from the
    ''' machine-wide copy under common application data. File.Copy without overwrite is reached only
    ''' when the target is absent, so an existing user file is never replaced. If neither file
    ''' exists, the path is returned anyway and the wrapper points at a file that is not there.
    ''' </summary>
    Private Function GetPathConfiguracionLocal() As String

        Dim path As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Notarnet\NotarnetConfig")

        If Not IO.Directory.Exists(path) Then
            ' CreateDirectory also builds any missing intermediate folders, such as Notarnet, in
            ' the same call.
            IO.Directory.CreateDirectory(path)
        End If

        path = IO.Path.Combine(path, "ConfiguracionLocal.ini")

        If Not IO.File.Exists(path) Then
            Dim pathCommonAppData As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Notarnet\Configuracion\ConfiguracionLocal.ini")

            If IO.File.Exists(pathCommonAppData) Then
                IO.File.Copy(pathCommonAppData, path)
            End If
        End If

        Return path

    End Function

    ''' <summary>
    ''' Plain accessors over the fields the setter fills. They return the current wrapper, so a
    ''' reference a caller kept earlier still points at the old directory's file after
    ''' DirectorioRaizConf is set again.
    ''' </summary>
    Public ReadOnly Property OPER As ClsIni Implements IInisLorvivex.OPER
        Get
            Return _OPER
        End Get
    End Property

    Public ReadOnly Property Otorgant As ClsIni Implements IInisLorvivex.Otorgant
        Get
            Return _Otorgant
        End Get
    End Property

    Public ReadOnly Property Prestamo As ClsIni Implements IInisLorvivex.Prestamo
        Get
            Return _Prestamo
        End Get
    End Property

    Public ReadOnly Property Represen As ClsIni Implements IInisLorvivex.Represen
        Get
            Return _Represen
        End Get
    End Property

    Public ReadOnly Property Sociedad As ClsIni Implements IInisLorvivex.Sociedad
        Get
            Return _Sociedad
        End Get
    End Property


    ''' <summary>
    ''' Published under the interface member name Lorvivex; its ILorvivexIni type, not ClsIni, keeps
    ''' it out of Lista.
    ''' </summary>
    Public ReadOnly Property Notarnet As ILorvivexIni Implements IInisLorvivex.Lorvivex
        Get
            Return _Notarnet
        End Get
    End Property


    Dim _Testam As ClsIni = Nothing

    Public ReadOnly Property Testam As ClsIni Implements IInisLorvivex.Testam
        Get
            Return _Testam
        End Get
    End Property


    Dim _CompVent As ClsIni = Nothing

    Public ReadOnly Property CompVent As ClsIni Implements IInisLorvivex.CompVent
        Get
            Return _CompVent
        End Get
    End Property

    Dim _DecHer As ClsIni = Nothing

    Public ReadOnly Property DecHer As ClsIni Implements IInisLorvivex.DecHer
        Get
            Return _DecHer
        End Get
    End Property


    Dim _DocUni As ClsIni = Nothing

    Public ReadOnly Property DocUni As ClsIni Implements IInisLorvivex.DocUni
        Get
            Return _DocUni
        End Get
    End Property


    Dim _Escrit As ClsIni = Nothing

    Public ReadOnly Property Escrit As ClsIni Implements IInisLorvivex.Escrit
        Get
            Return _Escrit
        End Get
    End Property


    Dim _Legitimaciones As ClsIni = Nothing

    Public ReadOnly Property Legitimaciones As ClsIni Implements IInisLorvivex.Legitimaciones
        Get
            Return _Legitimaciones
        End Get
    End Property


    Dim _ListaCausasComunicacion As ClsIni = Nothing

    Public ReadOnly Property ListaCausasComunicacion As ClsIni Implements IInisLorvivex.ListaCausasComunicacion
        Get
            Return _ListaCausasComunicacion
        End Get
    End Property
    Dim _Listamar As ClsIni = Nothing

    Public ReadOnly Property Listamar As ClsIni Implements IInisLorvivex.Listamar
        Get
            Return _Listamar
        End Get
    End Property


    Dim _M198 As ClsIni = Nothing

    Public ReadOnly Property M198 As ClsIni Implements IInisLorvivex.M198
        Get
            Return _M198
        End Get
    End Property


    Dim _Notarhis As ClsIni = Nothing

    Public ReadOnly Property Notarhis As ClsIni Implements IInisLorvivex.Notarhis
        Get
            Return _Notarhis
        End Get
    End Property


    Dim _Notaria As ClsIni = Nothing

    Public ReadOnly Property Notaria As ClsIni Implements IInisLorvivex.Notaria
        Get
            Return _Notaria
        End Get
    End Property


    ''' <summary>
    ''' Wrapper for Notarnet.ini; its Otros section feeds the path derivation in the setter.
    ''' </summary>
    Dim _Notarnet As ClsNotarnetIni = Nothing
    Dim _Notaruta As ClsIni = Nothing

    Public ReadOnly Property Notaruta As ClsIni Implements IInisLorvivex.Notaruta
        Get
            Return _Notaruta
        End Get
    End Property


    Dim _Objetos As ClsIni = Nothing

    Public ReadOnly Property Objetos As ClsIni Implements IInisLorvivex.Objetos
        Get
            Return _Objetos
        End Get
    End Property


    Dim _NiuServidor As ClsIni = Nothing

    Public ReadOnly Property NiuServidor As ClsIni Implements IInisLorvivex.NiuServidor
        Get
            Return _NiuServidor
        End Get
    End Property


    Dim _ConfGeneral As ClsIni = Nothing

    Public ReadOnly Property ConfGeneral As ClsIni Implements IInisLorvivex.ConfGeneral
        Get
            Return _ConfGeneral
        End Get
    End Property


    Dim _ConfLocal As ClsIni = Nothing

    Public ReadOnly Property ConfLocal As ClsIni Implements IInisLorvivex.ConfLocal
        Get
            Return _ConfLocal
        End Get
    End Property


    Dim _Fax As ClsIni = Nothing

    Public ReadOnly Property Fax As ClsIni Implements IInisLorvivex.Fax
        Get
            Return _Fax
        End Get
    End Property


    Dim _Contadores As ClsIni = Nothing

    Public ReadOnly Property Contadores As ClsIni Implements IInisLorvivex.Contadores
        Get
            Return _Contadores
        End Get
    End Property


    Dim _Serie As ClsIni = Nothing

    Public ReadOnly Property Serie As ClsIni Implements IInisLorvivex.Serie
        Get
            Return _Serie
        End Get
    End Property


    Dim _NtnGarmeVia As ClsIni = Nothing

    Public ReadOnly Property NtnGarmeVia As ClsIni Implements IInisLorvivex.NtnGarmeVia
        Get
            Return _NtnGarmeVia
        End Get
    End Property
#End Region
#Region "ClsNotarnetIni"
    ''' <summary>
    ''' Wraps the ClsIni for Notarnet.ini. It forwards each general INI member to that wrapper
    ''' unchanged and adds typed access to the Otros section, so callers can use it as a plain INI
    ''' file or through the named settings.
    ''' </summary>
    Public Class ClsNotarnetIni
        Implements ILorvivexIni

        ''' <summary>
        ''' Each instance makes its own factory, separate from the one used in the outer setter.
        ''' </summary>
        Dim ntnLibFactory As New ClsVelraNoFactory
        Dim _ini As ClsIni = Nothing

        Public Sub New(ByVal strPathIni As String)
            _ini = ntnLibFactory.NewClsIni(strPathIni)
            ' The Otros accessor shares this same wrapper, so writes through Otros and through
            ' WriteEntry go to the same file and are visible to each other.
            _seccionOtros = New ClsSeccionOtros(_ini)
        End Sub

        ''' <summary>
        ''' Each forwarding member below implements the ILorvivexIni and ClsIni member together, so
        ''' calls through either interface reach the same wrapped object.
        ''' </summary>
        Public Function AppPath(Optional ByVal backSlash As Boolean = False) As String Implements _
            IPrileMex.ILorvivexIni.AppPath, ClsIni.AppPath
            Return _ini.AppPath(backSlash)
        End Function

        Public Function BoolFromStr(ByVal strValor As String) As Boolean Implements _
            IPrileMex.ILorvivexIni.BoolFromStr, ClsIni.BoolFromStr
            Return _ini.BoolFromStr(strValor)
        End Function

        Public Sub DeleteKey(ByVal sSection As String, Optional ByVal sKey As String = "") Implements _
            IPrileMex.ILorvivexIni.DeleteKey, ClsIni.DeleteKey
            _ini.DeleteKey(sSection, sKey)
        End Sub

        ''' <summary>
        ''' Forwards to DeleteKey with an empty key name rather than to a section-level call, so the
        ''' outcome depends on how the wrapped DeleteKey handles an empty key.
        ''' </summary>
        Public Sub DeleteSection(ByVal sSection As String) Implements _
                    IPrileMex.ILorvivexIni.DeleteSection, ClsIni.DeleteSection
            _ini.DeleteKey(sSection, "")
        End Sub

        Public Function ExisteEntrada(ByVal sSection As String, ByVal sEntry As String) As Boolean Implements _
                    IPrileMex.ILorvivexIni.ExisteEntrada, ClsIni.ExisteEntrada

            Return _ini.ExisteEntrada(sSection, sEntry)

        End Function

        Public Function ExisteSeccion(ByVal sSection As String) As Boolean Implements _
                            IPrileMex.ILorvivexIni.ExisteSeccion, ClsIni.ExisteSeccion

            Return _ini.ExisteSeccion(sSection)

        End Function

        Public ReadOnly Property Exists As Boolean Implements IPrileMex.ILorvivexIni.Exists, ClsIni.Exists
            Get
                Return _ini.Exists
            End Get
        End Property

        Public ReadOnly Property Path As String Implements IPrileMex.ILorvivexIni.Path, ClsIni.Path
            Get
                Return _ini.Path
            End Get
        End Property

        Public Function ReadEntry(ByVal sSection As String, ByVal sKeyName As String, Optional ByVal sDefault As String = "") As String Implements _
                    IPrileMex.ILorvivexIni.ReadEntry, ClsIni.ReadEntry

            Return _ini.ReadEntry(sSection, sKeyName, sDefault)

        End Function

        Public Function ReadSection(ByVal sSection As String) As String() Implements _
                    IPrileMex.ILorvivexIni.ReadSection, ClsIni.ReadSection

            Return _ini.ReadSection(sSection)

        End Function

        Public Function ReadSections() As String() Implements IPrileMex.ILorvivexIni.ReadSections, ClsIni.ReadSections

            Return _ini.ReadSections()

        End Function

        Public Function StrFromBool(ByVal bValor As Boolean) As String Implements IPrileMex.ILorvivexIni.StrFromBool, ClsIni.StrFromBool
            Return _ini.StrFromBool(bValor)
        End Function

        Public Sub WriteEntry(ByVal sSection As String, ByVal sKeyName As String, ByVal sValue As String) Implements IPrileMex.ILorvivexIni.WriteEntry, ClsIni.WriteEntry
            _ini.WriteEntry(sSection, sKeyName, sValue)
        End Sub


#Region "SeccionOtros"
        ''' <summary>
        ''' Created once in the constructor and never replaced, so Otros always returns the same
        ''' object.
        ''' </summary>
        Private _seccionOtros As ILorvivexIniSeccionOtros

        ''' <summary>
        ''' Accede a la información relativa a las rutas de trabajo disponibles
        ''' </summary>
        Public ReadOnly Property Otros As ILorvivexIniSeccionOtros Implements ILorvivexIni.Otros
            Get
                Return _seccionOtros
            End Get
        End Property

        ''' <summary>
        ''' Typed view of the Otros section. Every property reads or writes the key spelled exactly
        ''' like the property name, and an absent key reads as "". Nothing is cached, so each get
        ''' rereads the file and each set writes at once. All values are strings, flags and sizes
        ''' such as Botonesgrandes or TamañoLetra included, so callers parse them.
        ''' </summary>
        Public Class ClsSeccionOtros
            Implements ILorvivexIniSeccionOtros

            ''' <summary>
            ''' Section name shared by every key below; renaming it moves all of them at once.
            ''' </summary>
            Const cteNombreSeccion As String = "Otros"
            Dim _ini As ClsIni
            ''' <summary>
            ''' Keeps the caller's ClsIni rather than opening its own, so the section reads the same
            ''' file as the owning wrapper.
            ''' </summary>
            Public Sub New(ByVal Ini As ClsIni)
                _ini = Ini
            End Sub

            Public Property RutaModelos As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaModelos
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaModelos", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaModelos", value)
                End Set
            End Property

            Public Property RutaWord As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaWord
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaWord", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaWord", value)
                End Set
            End Property

            ''' <summary>
            ''' The outer setter reads RutaFax to locate Fax.ini and impresor.ini. An empty value
            ''' sends them to a Fax folder beside the data folder, and a change here is picked up
            ''' only on the next DirectorioRaizConf assignment.
            ''' </summary>
            Public Property RutaFax As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaFax
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaFax", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaFax", value)
                End Set
            End Property

            Public Property RutaProtocolos As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaProtocolos
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaProtocolos", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaProtocolos", value)
                End Set
            End Property

            ''' <summary>
            ''' The outer setter reads RutaDatos to place Configuraciongeneral.ini and, through its
            ''' parent folder, the fax and NIU files; changing it takes effect only when
            ''' DirectorioRaizConf is set again.
            ''' </summary>
            Public Property RutaDatos As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaDatos
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaDatos", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaDatos", value)
                End Set
            End Property

            Public Property RutaConsejo As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaConsejo
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaConsejo", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaConsejo", value)
                End Set
            End Property

            Public Property RutaWindows As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaWindows
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaWindows", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaWindows", value)
                End Set
            End Property

            Public Property RutaGestion As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaGestion
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaGestion", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaGestion", value)
                End Set
            End Property


            Public Property RutaDocumentosPreparacion As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaDocumentosPreparacion
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaDocumentosPreparacion", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaDocumentosPreparacion", value)
                End Set
            End Property

            Public Property RutaProcuradores As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaProcuradores
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaProcuradores", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaProcuradores", value)
                End Set
            End Property

            Public Property RutaBancos As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaBancos
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaBancos", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaBancos", value)
                End Set
            End Property

            Public Property RutaSociedades As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaSociedades
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaSociedades", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaSociedades", value)
                End Set
            End Property

            Public Property RutaApoderados As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaApoderados
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaApoderados", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaApoderados", value)
                End Set
            End Property

            Public Property RutaDocumentosComun As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaDocumentosComun
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaDocumentosComun", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaDocumentosComun", value)
                End Set
            End Property

            Public Property RutaTrabajo As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaTrabajo
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaTrabajo", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaTrabajo", value)
                End Set
            End Property

            Public Property RutaInisWeb As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaInisWeb
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaInisWeb", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaInisWeb", value)
                End Set
            End Property

            Public Property RutaEstatutos As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaEstatutos
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaEstatutos", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaEstatutos", value)
                End Set
            End Property

            Public Property Botonesgrandes As String Implements IPrileMex.ILorvivexIniSeccionOtros.Botonesgrandes
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "Botonesgrandes", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "Botonesgrandes", value)
                End Set
            End Property

            Public Property NOTARIOS As String Implements IPrileMex.ILorvivexIniSeccionOtros.NOTARIOS
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "NOTARIOS", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "NOTARIOS", value)
                End Set
            End Property

            Public Property ETIQUETAS As String Implements IPrileMex.ILorvivexIniSeccionOtros.ETIQUETAS
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "ETIQUETAS", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "ETIQUETAS", value)
                End Set
            End Property

            Public Property TipoLetra As String Implements IPrileMex.ILorvivexIniSeccionOtros.TipoLetra
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "TipoLetra", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "TipoLetra", value)
                End Set
            End Property

            ''' <summary>
            ''' The key name contains the letter ñ and is read and written exactly as spelled here.
            ''' </summary>
            Public Property TamañoLetra As String Implements IPrileMex.ILorvivexIniSeccionOtros.TamañoLetra
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "TamañoLetra", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "TamañoLetra", value)
                End Set
            End Property

            Public Property Interlineado As String Implements IPrileMex.ILorvivexIniSeccionOtros.Interlineado
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "Interlineado", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "Interlineado", value)
                End Set
            End Property

            Public Property EnPuntos As String Implements IPrileMex.ILorvivexIniSeccionOtros.EnPuntos
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "EnPuntos", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "EnPuntos", value)
                End Set
            End Property

            Public Property SelloEncabezado As String Implements IPrileMex.ILorvivexIniSeccionOtros.SelloEncabezado
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "SelloEncabezado", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "SelloEncabezado", value)
                End Set
            End Property

            Public Property SelloEnFirma As String Implements IPrileMex.ILorvivexIniSeccionOtros.SelloEnFirma
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "SelloEnFirma", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "SelloEnFirma", value)
                End Set
            End Property

            Public Property RutaCopiasAutorizadas As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaCopiasAutorizadas
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaCopiasAutorizadas", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaCopiasAutorizadas", value)
                End Set
            End Property

            Public Property RutaAyuda As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaAyuda
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaAyuda", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaAyuda", value)
                End Set
            End Property

            Public Property RutaPolizasModelos As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaPolizasModelos
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaPolizasModelos", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaPolizasModelos", value)
                End Set
            End Property

            ''' <summary>
            ''' Si viene informado este campo sustituye al .Ini
            ''' </summary>
            Public Property RutaConfiguradorEscan As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaConfiguradorEscan
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaConfiguradorEscan", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaConfiguradorEscan", value)
                End Set
            End Property

            ''' <summary>
            ''' Si viene informado este campo sustituye al .Ini
            ''' </summary>
            Public Property RutaAyudaEscan As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaAyudaEscan
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaAyudaEscan", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaAyudaEscan", value)
                End Set
            End Property

            Public Property Tabulaciones As String Implements IPrileMex.ILorvivexIniSeccionOtros.Tabulaciones
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "Tabulaciones", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "Tabulaciones", value)
                End Set
            End Property

            Public Property PrimeraLinea As String Implements IPrileMex.ILorvivexIniSeccionOtros.PrimeraLinea
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "PrimeraLinea", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "PrimeraLinea", value)
                End Set
            End Property

            Public Property RutaFinal As String Implements IPrileMex.ILorvivexIniSeccionOtros.RutaFinal
                Get
                    Return _ini.ReadEntry(cteNombreSeccion, "RutaFinal", "")
                End Get
                Set(ByVal value As String)
                    _ini.WriteEntry(cteNombreSeccion, "RutaFinal", value)
                End Set
            End Property

        End Class
#End Region
    End Class
#End Region

#Region "impl IInis"
    ''' <summary>
    ''' Hidden from COM because a generic List cannot be marshalled to COM clients; .NET callers
    ''' still reach it through IInisLorvivex.
    ''' </summary>
    <ComVisible(False)> _
    Public ReadOnly Property Lista() As System.Collections.Generic.List(Of IBelneTro.ClsIni) Implements _
        IPrileMex.IInisLorvivex.Lista
        Get
            ' A new list is built on each call, so callers may change it without affecting this
            ' instance, though the wrappers inside are the live ones.
            Dim myLista As New List(Of ClsIni)

            ' IgnoreCase has no effect because no name is looked up; Public and Instance limit the
            ' scan to public instance properties, so shared members are excluded.
            Dim flags As System.Reflection.BindingFlags = _
                System.Reflection.BindingFlags.IgnoreCase Or _
                System.Reflection.BindingFlags.Public Or _
                System.Reflection.BindingFlags.Instance Or _
                System.Reflection.BindingFlags.GetProperty

            Dim p As System.Reflection.PropertyInfo

            ' Only properties declared exactly as ClsIni are collected, so Notarnet, typed as
            ' ILorvivexIni, is never in the list. A new ClsIni property is picked up without
            ' changing this code. GetProperties does not guarantee any order, so callers must
            ' not rely on positions in the list.
            For Each p In Me.GetType.GetProperties(flags)
                ' The index check skips indexed properties, which GetValue with Nothing as the
                ' index could not read.
                If p.PropertyType Is GetType(ClsIni) _
                AndAlso p.GetIndexParameters.Length <= 0 Then
                    myLista.Add(CType(p.GetValue(Me, Nothing), ClsIni))
                End If
            Next


            Return myLista
        End Get
    End Property

#End Region

End Class

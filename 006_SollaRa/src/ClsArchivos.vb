' Builds the full paths of the program's Access databases, settings-driven files and exchange
' files from the folders exposed by the parent link object. Most getters recompute their path on
' every call, so a change to the parent's folders shows up at once and nothing checks that the
' file exists. Two properties read and write their path through INI settings stores. The NIU paths
' fall back to a default built from the parent's unique-index folders when unset. Mdw searches the
' registry and two fallback locations for the workgroup file and throws if none is found.
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports BelneTro

''' <summary>
''' The three GUIDs are, in order, the COM class, interface and events identifiers; changing them
''' breaks existing COM clients that registered against them.
''' </summary>
<ComClass("2CF1EA10-9178-47BA-B82E-46AC65266AC2", "712E5992-B30B-4E66-A8CB-F272C57AFB5B", "8D68AD8F-6D11-440D-AF3B-74ED4C6315AA")> _
Public Class ClsArchivos
    Implements ISollaRa.ClsArchivos

    ''' <summary>
    ''' Set only by the constructor; every property and function dereferences it, so an instance
    ''' built with Nothing fails on first use.
    ''' </summary>
    Private _parent As ClsEnlaceLorvivex = Nothing
    ''' <summary>
    ''' Friend, so only code in this assembly can create instances; COM clients reach them through
    ''' the parent.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub

    ''' <summary>
    ''' Hidden from COM and used internally to reach the Notarnet and ConfGeneral settings stores.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property

    <ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory() As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property

    Public ReadOnly Property Estacion() As String Implements ISollaRa.ClsArchivos.Estacion
        Get
            ' Estacion and ExpedientesMdb live under the Gestion folder, while the other data
            ' databases use Datos and the CV ones use Instalar.CV.
            Return Path.Combine(_parent.Carpetas.Gestion, "Estacion.2000.mdb")
        End Get
    End Property

    Public ReadOnly Property NotarioMdb() As String Implements ISollaRa.ClsArchivos.NotarioMdb
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Notario.mdb")
        End Get
    End Property

    Public ReadOnly Property ContabilidadMdb() As String Implements ISollaRa.ClsArchivos.ContabilidadMdb
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Contabilidad.mdb")
        End Get
    End Property

    Public ReadOnly Property NotarnetConfigMdb() As String Implements ISollaRa.ClsArchivos.NotarnetConfigMdb
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "NotarnetConfig.mdb")
        End Get
    End Property

    Public ReadOnly Property BuzonMdb() As String Implements ISollaRa.ClsArchivos.BuzonMdb
        Get
            Return Path.Combine(_parent.Carpetas.Datos, "Buzon.mdb")
        End Get
    End Property

    Public ReadOnly Property ExpedientesMdb() As String Implements ISollaRa.ClsArchivos.ExpedientesMdb
        Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Expedien.mdb")
        End Get
    End Property

    Public ReadOnly Property CvMdb() As String Implements ISollaRa.ClsArchivos.CvMdb
        Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "cv.mdb")
        End Get
    End Property

    Public ReadOnly Property BasesDatosNotarnetMdb() As String Implements ISollaRa.ClsArchivos.BasesDatosNotarnetMdb
        Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "BasesDatosNotarnet.mdb")
        End Get
    End Property

    ''' <summary>
    ''' Section Otros, key RutaWord of the Notarnet store, with an empty string as the third
    ''' argument; nothing is cached, so each get reads the store again.
    ''' </summary>
    Public Property RutaWinWordIni() As String Implements ISollaRa.ClsArchivos.RutaWinWordIni
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaWord", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaWord", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in the ConfGeneral store, not the Notarnet store used by RutaWinWordIni, under
    ''' section Datos Externos.
    ''' </summary>
    Public Property BdControlIntervenciones() As String Implements ISollaRa.ClsArchivos.BdControlIntervenciones
        Get
            Return InisNotarnet.ConfGeneral.ReadEntry("Datos Externos", "RutaConsultas-BdExterna", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfGeneral.WriteEntry("Datos Externos", "RutaConsultas-BdExterna", value)
        End Set
    End Property

    ''' <summary>
    ''' Search order is the registry SystemDB values, then RaizServidor\Seguridad\Notarnet.Mdw, then
    ''' the common program files System\SYSTEM.MDW; the first existing file wins.
    ''' </summary>
    Public ReadOnly Property Mdw() As String Implements ISollaRa.ClsArchivos.Mdw
        Get
            Dim val As String = ""

            Dim prmKey As String = "SystemDB"

            ' Averiguamos la VERSIÓN del ACCESS instalado en la máquina
            ' (no estamos intentando averiguar la versión del MDB :)

            Dim key As String
            Dim v As String
            Dim i As Integer
            Dim rutaArchivo As String = ""

            ' Needs the Access.Application\CurVer key in HKEY_CLASSES_ROOT; a default value of
            ' Access.Application.14 gives v = "14", so the first two registry paths use
            ' Office\14.0.
            key = My.Computer.Registry.ClassesRoot.OpenSubKey("Access.Application\CurVer").GetValue("").ToString
            v = key.Substring(key.LastIndexOf(".") + 1)


            ' Direcciones del registro que debemos considerar

            Dim CheckPath()() As Object = { _
                            New Object() {My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\" & v & ".0\Access\Jet\4.0\Engines"}, _
                            New Object() {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\" & v & ".0\Access\Jet\4.0\Engines"}, _
                            New Object() {My.Computer.Registry.LocalMachine, "Software\Microsoft\Office\12.0\Access\Access Connectivity Engine\Engines"}, _
                            New Object() {My.Computer.Registry.CurrentUser, "Software\Microsoft\Office\12.0\Access\Access Connectivity Engine\Engines"}, _
                            New Object() {My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\11.0\Access\Jet\4.0\Engines"}, _
                            New Object() {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\11.0\Access\Jet\4.0\Engines"}, _
                            New Object() {My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\10.0\Access\Jet\4.0\Engines"}, _
                            New Object() {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\10.0\Access\Jet\4.0\Engines"}, _
                            New Object() {My.Computer.Registry.LocalMachine, "SOFTWARE\Microsoft\Office\9.0\Access\Jet\4.0\Engines"}, _
                            New Object() {My.Computer.Registry.CurrentUser, "SOFTWARE\Microsoft\Office\9.0\Access\Jet\4.0\Engines"}}

            ' Each entry pairs a hive with a subkey, tried in order: installed version, then the
            ' 12.0 connectivity engine, then Jet under 11.0, 10.0 and 9.0, machine before user
            ' each time; Exit For stops at the first hit.
            For i = 0 To CheckPath.Length - 1
                Dim vector() As Object = CheckPath(i)
                ' Opened read-only; the Using block disposes the key, and a missing subkey yields
                ' Nothing and moves on to the next entry.
                Using key2 As Microsoft.Win32.RegistryKey = DirectCast(vector(0), Microsoft.Win32.RegistryKey).OpenSubKey(CStr(vector(1)), False)


                    If Not key2 Is Nothing Then
                        ' A missing SystemDB value becomes "", which fails File.Exists and then
                        ' gets the profile-based attempt below.
                        rutaArchivo = CStr(key2.GetValue(prmKey, ""))

                        ' ¿Existe? Lo tenemos

                        If File.Exists(rutaArchivo) Then
                            val = rutaArchivo
                            Exit For
                        Else

                            ' No existe, vemos si es por no ser absoluto

                            Dim userProfile As String = Environ("USERPROFILE")
                            ' A stored relative path is retried joined to the USERPROFILE folder
                            ' before moving to the next registry entry.
                            Dim pathTry As String = NtnLibFactory.NewClsPath.Combinar2(userProfile, rutaArchivo)

                            If IO.File.Exists(pathTry) Then
                                val = pathTry
                                Exit For
                            End If
                        End If
                    End If
                End Using
            Next

            ' ¿Lo hemos encontrado?

            If val = "" Then

                ' Probamos en el directorio de configuración raiz
                ' (puede haber situaciones extrañas donde ésto no funcione)

                Dim PathDirSeguridad As String = Path.Combine(_parent.Carpetas.RaizServidor, "Seguridad\Notarnet.Mdw")
                ' Reached only when no registry entry produced an existing file.
                If IO.File.Exists(PathDirSeguridad) Then
                    val = PathDirSeguridad
                End If
            End If

            ' ¿Lo hemos encontrado?

            If val = "" Then

                ' Probamos donde habitualmente está

                Dim ComPrgFile As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)
                ' Adds the separator so the relative part is not glued onto the folder name.
                If Not ComPrgFile.EndsWith("\") Then ComPrgFile = ComPrgFile & "\"
                ComPrgFile = ComPrgFile & "System\SYSTEM.MDW"
                If IO.File.Exists(ComPrgFile) Then
                    val = ComPrgFile
                End If
            End If

            ' Si seguimos sin haberlo encontrado regresamos un error

            If val = "" Then
                ' Callers get a plain Exception with this message when every candidate location
                ' fails.
                Throw New Exception("No se ha podido localizar la ubicación del grupo de trabajo actual")
            End If

            If Not IO.File.Exists(val) Then
                Throw New Exception("El archivo de grupo de trabajo no está en la ubicación esperada")
            End If

            Return val
        End Get
    End Property

    ''' <summary>
    ''' An empty string means unset: the getter then builds and caches EnvioNIU.xml in the NIU
    ''' output folder, so assigning "" restores the default on the next read.
    ''' </summary>
    Private _NiuXmlOutPut As String = ""
    Public Property NiuXmlOutPut() As String Implements ISollaRa.ClsArchivos.NiuXmlOutPut
        Get
            If _NiuXmlOutPut = "" Then
                _NiuXmlOutPut = Path.Combine(_parent.IndiceUnico.Carpetas.NiuOutPut, "EnvioNIU.xml")
            End If
            Return _NiuXmlOutPut
        End Get
        Set(ByVal value As String)
            _NiuXmlOutPut = value
        End Set
    End Property

    ''' <summary>
    ''' Same lazy default as NiuXmlOutPut, using documentos_notariales.xsd in the NIU schema folder.
    ''' </summary>
    Private _NiuXsd As String = ""
    Public Property NiuXsd() As String Implements ISollaRa.ClsArchivos.NiuXsd
        Get
            If _NiuXsd = "" Then
                _NiuXsd = Path.Combine(_parent.IndiceUnico.Carpetas.NiuEsquema, "documentos_notariales.xsd")
            End If
            Return _NiuXsd
        End Get
        Set(ByVal value As String)
            _NiuXsd = value
        End Set
    End Property

    ''' <summary>
    ''' The extension test lowercases with the current culture, so "acta" becomes "acta.pet" while
    ''' "ACTA.PET" is kept as is; the result is placed in the Peticiones folder.
    ''' </summary>
    Public Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String Implements ISollaRa.ClsArchivos.ConstruirNombrePeticion
        Dim val As String = strNombreArchivo
        If Not val.ToLower(System.Globalization.CultureInfo.CurrentCulture).EndsWith(".pet") Then
            val &= ".pet"
        End If
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Peticiones, val)
    End Function

    ''' <summary>
    ''' Same rule with .rem: "envio" becomes "envio.rem", then it is joined to the Remisiones
    ''' folder.
    ''' </summary>
    Public Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String Implements ISollaRa.ClsArchivos.ConstruirNombreRemision
        Dim val As String = strNombreArchivo
        If Not val.ToLower(System.Globalization.CultureInfo.CurrentCulture).EndsWith(".rem") Then
            val &= ".rem"
        End If
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Remisiones, val)
    End Function

    ''' <summary>
    ''' No extension is added here; the name is used exactly as given inside DocumentosPreparacion.
    ''' </summary>
    Public Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String Implements ISollaRa.ClsArchivos.ConstruirNombreDocPrep
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.DocumentosPreparacion, strNombreArchivo)
    End Function

End Class

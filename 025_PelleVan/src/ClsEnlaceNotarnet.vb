Option Compare Text

Imports IVelraNo_3_0_2
Imports System.Diagnostics

Imports System.Xml
Imports System.Globalization

Imports System.Runtime.InteropServices

Imports System.IO


''' <summary>
''' Keeps the day the ActiveX components were last registered in ConfLocal [Registrar-ActiveX]
''' Fecha. It also launches the server tools from Instalar\UtlNotarnet.
''' </summary>
Public Class ClsActiveX
    Private _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property


    Public Property FechaRegistroActiveX() As String
        Get
            ' The text is stored as AsignarRegistroHoy writes it. An empty or unparsable value
            ' makes RegistradosHoy return False.
            Return InisNotarnet.ConfLocal.ReadEntry("Registrar-ActiveX", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfLocal.WriteEntry("Registrar-ActiveX", "Fecha", Value)
        End Set
    End Property

    Public Function RegistradosHoy() As Boolean
        Dim fecha As DateTime
        ' The text is parsed with the current culture, the same culture used when the date was
        ' written.
        If DateTime.TryParse(FechaRegistroActiveX, fecha) = False Then Return False

        Dim diff As TimeSpan = DateTime.Today.Subtract(fecha)

        ' A date-only value parses to midnight, and so does Today, so Days is 0 only for the
        ' same day. Yesterday gives 1 and tomorrow gives -1, and both return False. A stored
        ' time later today gives a negative span of hours, which still has Days = 0.
        If diff.Days = 0 Then Return True

        Return False
    End Function

    Public Sub AsignarRegistroHoy()
        Dim fecha As DateTime = Nothing

        Dim bEs As Boolean = True

        Dim strFecha As String = FechaRegistroActiveX
        If DateTime.TryParse(strFecha, fecha) = False Then
            bEs = True
        Else
            If DateTime.Today.Subtract(fecha).Days <> 0 Then
                bEs = True
            End If
        End If

        If bEs Then
            ' The "/" in the format is replaced by the current culture's date separator. Day 5
            ' of month 3 is stored as 05/03/yyyy or 05.03.yyyy, depending on the culture.
            strFecha = DateTime.Today.ToString("dd/MM/yyyy", CultureInfo.CurrentCulture)
            FechaRegistroActiveX = strFecha
        End If

    End Sub

    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean
        Try
            Dim strCarpeta As String = _parent.Carpetas.Instalar.Raiz
            ' The folder is checked before the file so the message says which of the two is
            ' missing. Both messages end with two carriage returns and the path.
            If Directory.Exists(strCarpeta) = False Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & strCarpeta
                Return False
            End If

            Dim strNombreArchivo As String = Path.Combine(strCarpeta, "UtlNotarnet\RegistrarLibreriasActiveX.exe")
            If File.Exists(strNombreArchivo) = False Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & strNombreArchivo
                Return False
            End If

            ' This blocks until the tool exits, with no timeout. True means only that the tool
            ' started and exited, because its exit code is not read.
            Dim proceso As New Process
            With proceso
                .StartInfo.FileName = strNombreArchivo
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal

                .Start()

                .WaitForExit()
            End With

            strMensajeError = ""

            Return True

        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try

    End Function


    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
        Try
            Dim strCarpeta As String = _parent.Carpetas.Instalar.Raiz
            If Directory.Exists(strCarpeta) = False Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & strCarpeta
                Return False
            End If

            Dim strNombreArchivo As String = Path.Combine(strCarpeta, "UtlNotarnet\ControlesImaging.exe")
            If File.Exists(strNombreArchivo) = False Then
                strMensajeError = "La utilidad para desbloquear los componentes activeX de Imaging no se ha encontrado en el lugar esperado. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & strNombreArchivo
                Return False
            End If

            Dim proceso As New Process
            With proceso
                .StartInfo.FileName = strNombreArchivo
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                ' The tool receives the single argument "false".
                .StartInfo.Arguments = "false"
                .Start()

                .WaitForExit()
            End With

            strMensajeError = ""

            Return True

        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try

    End Function


End Class

''' <summary>
''' Paths of the databases and of the request and remittance files. The databases are split
''' between Gestion, Datos and Instalar.CV. Each path is rebuilt on every read except the two
''' NIU ones below.
''' </summary>
Public Class ClsArchivos
Private _parent As ClsEnlaceNotarnet = Nothing
    Protected _mdbLocator As ClsMdwLocator

Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
_parent = parent
        _mdbLocator = New ClsMdwLocator
End Sub

<System.Runtime.InteropServices.ComVisible(False)> _
Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
Get
Return _parent.InisNotarnet
End Get
End Property

<System.Runtime.InteropServices.ComVisible(False)> _
Public ReadOnly Property NtnLibFactory() As ClsFactory
Get
Return _parent.NtnLibFactory
End Get
End Property


Public ReadOnly Property Estacion() As String
Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Estacion.2000.mdb")
        End Get
End Property

Public ReadOnly Property NotarioMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "Notario.mdb")
End Get
End Property

Public ReadOnly Property ContabilidadMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "Contabilidad.mdb")
End Get
End Property

Public ReadOnly Property NotarnetConfigMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "NotarnetConfig.mdb")
End Get
End Property

Public ReadOnly Property BuzonMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Datos, "Buzon.mdb")
End Get
End Property

Public ReadOnly Property ExpedientesMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Gestion, "Expedien.mdb")
End Get
End Property

Public ReadOnly Property CvMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "cv.mdb")
End Get
End Property

Public ReadOnly Property BasesDatosNotarnetMdb() As String
Get
            Return Path.Combine(_parent.Carpetas.Instalar.CV, "BasesDatosNotarnet.mdb")
End Get
End Property

Public Property RutaWinWordIni() As String
Get
            Return InisNotarnet.Notarnet.Otros.RutaWord
End Get

Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.RutaWord = Value
End Set
End Property


Public Property BdControlIntervenciones() As String
Get
Return InisNotarnet.ConfGeneral.ReadEntry("Datos Externos", "RutaConsultas-BdExterna", "")
End Get

Set(ByVal Value As String)
InisNotarnet.ConfGeneral.WriteEntry("Datos Externos", "RutaConsultas-BdExterna", Value)
End Set
    End Property

    Public ReadOnly Property Mdw() As String
        Get
            ' The location is resolved from RaizServidor on every read and is not cached.
            Return _mdbLocator.GetMdwLocation(_parent.Carpetas.RaizServidor)
        End Get
    End Property


    Private _NiuXmlOutPut As String = ""

Public Property NiuXmlOutPut() As String
Get
' The path is cached on first read. Later changes to the NIU folders are not seen
' until "" is assigned, or Nothing, which compares equal to "". The same holds for
' NiuXsd.
If _NiuXmlOutPut = "" Then
                _NiuXmlOutPut = Path.Combine(_parent.IndiceUnico.Carpetas.NiuOutPut, "EnvioNIU.xml")
End If
            Return _NiuXmlOutPut
End Get
Set(ByVal Value As String)
            _NiuXmlOutPut = Value
End Set
    End Property

    Private _NiuXsd As String = ""

Public Property NiuXsd() As String
Get
If _NiuXsd = "" Then
                _NiuXsd = Path.Combine(_parent.IndiceUnico.Carpetas.NiuEsquema, "documentos_notariales.xsd")
End If
            Return _NiuXsd
End Get
Set(ByVal Value As String)
            _NiuXsd = Value
End Set
End Property


    Public Function ConstruirNombrePeticion(ByVal strNombreArchivo As String) As String
        Dim strNombre As String = strNombreArchivo
        ' The extension is added unless it is already present in any letter case: "A12"
        ' becomes "A12.pet" and "A12.PET" stays as it is. A Nothing name throws at ToLower,
        ' and the function does not catch it.
        If strNombre.ToLower(CultureInfo.CurrentCulture).EndsWith(".pet") = False Then strNombre &= ".pet"
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Peticiones, strNombre)
    End Function


    Public Function ConstruirNombreRemision(ByVal strNombreArchivo As String) As String
        Dim strNombre As String = strNombreArchivo
        If strNombre.ToLower(CultureInfo.CurrentCulture).EndsWith(".rem") = False Then strNombre &= ".rem"
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.Remisiones, strNombre)
    End Function

    Public Function ConstruirNombreDocPrep(ByVal strNombreArchivo As String) As String
        ' No extension is added here. The name is used as given.
        Return NtnLibFactory.NewClsPath.Combinar2(_parent.Carpetas.DocumentosPreparacion, strNombreArchivo)
    End Function

End Class

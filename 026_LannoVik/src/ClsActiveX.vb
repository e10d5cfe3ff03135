' Records the day the ActiveX components were last registered, and launches the external helper
' programs that register them or unlock the Imaging controls. The registration date is kept in the
' local configuration file reached through the parent link. RegistradosHoy and AsignarRegistroHoy
' share that one entry, so they must agree on its format. The two launcher functions find their
' executable under the parent's install folder and block until the process exits. They report
' problems through a ByRef message instead of throwing.
Imports System.IO
Imports LorvaRa.Enumerados
<Microsoft.VisualBasic.ComClass(ClsActiveX.ClassId, ClsActiveX.InterfaceId, ClsActiveX.EventsId)> _
Public Class ClsActiveX

#Region "Setup Externo"
    ''' <summary>
    ''' The three GUIDs feed the ComClass attribute and are what COM clients bind to; changing any
    ''' of them breaks existing registrations of this class.
    ''' </summary>
    Public Const ClassId As String = "2A18ABE8-8F4F-48F1-835B-E4B32205767A"
    Public Const InterfaceId As String = "77B129EE-32F8-49AB-A950-E92DF8869246"
    Public Const EventsId As String = "135F96F3-5B25-4885-9A7B-975E9D3D9683"

#End Region

#Region "Constructor"
    Private _parent As EnlaceNotarnet = Nothing
    ''' <summary>
    ''' Friend, so COM clients cannot construct it; the parent supplies both the configuration files
    ''' and the folder tree used below.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
#End Region
#Region "Interfaz"

    ''' <summary>
    ''' Hidden from COM. Each read goes back through the parent, so nothing is cached in this class.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisibleAttribute(False)>
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Raw text of the stored registration date, or the empty default when the entry is absent; the
    ''' readers below expect dd/MM/yyyy in the current culture.
    ''' </summary>
    Public Property FechaRegistroActiveX() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Registrar-ActiveX", "Fecha", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Registrar-ActiveX", "Fecha", value)
        End Set
    End Property
    Public Function RegistradosHoy() As Boolean
        Dim FRegistro As DateTime
        ' An empty or malformed entry counts as not registered today, which leads callers to
        ' register again.
        If DateTime.TryParseExact(FechaRegistroActiveX, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, FRegistro) = False Then
            Return False
        End If
        ' Both dates are at midnight, so Days is a whole-day count: a date stored today gives 0,
        ' yesterday gives 1, and a future date gives a negative number, which also returns False.
        Dim tsDiferencia As TimeSpan = DateTime.Today.Subtract(FRegistro)
        If tsDiferencia.Days = 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Stamps today's date into the configuration so that a later RegistradosHoy call on the same
    ''' day returns True.
    ''' </summary>
    Public Sub AsignarRegistroHoy()
        Dim FRegistro As DateTime = DateTime.MinValue
        Dim SeRegistra As Boolean = True
        Dim StrFecha As String = FechaRegistroActiveX
        If DateTime.TryParseExact(StrFecha, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, FRegistro) = False Then
            SeRegistra = True
        Else
            Dim tsDiferencia As TimeSpan = DateTime.Today.Subtract(FRegistro)
            If tsDiferencia.Days <> 0 Then
                SeRegistra = True
            End If
        End If

        If SeRegistra Then
            ' The "/" in the format becomes the current culture's date separator, and the readers
            ' above take the same format and culture.
            StrFecha = DateTime.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture)
            FechaRegistroActiveX = StrFecha
        End If
    End Sub

    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean

        Try
            ' The function succeeds only when both the install root and the utility exist. The two
            ' carriage returns in each message put the offending path on its own line.
            Dim RutaProgramaRegistrar As String = _parent.Carpetas.Instalar.Raiz
            If Directory.Exists(RutaProgramaRegistrar) = False Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & RutaProgramaRegistrar
                Return False
            End If
            RutaProgramaRegistrar = Path.Combine(RutaProgramaRegistrar, "UtlNotarnet\RegistrarLibreriasActiveX.exe")
            If File.Exists(RutaProgramaRegistrar) = False Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & RutaProgramaRegistrar
                Return False
            End If

            ' WaitForExit blocks the caller until the utility closes. The exit code is not read,
            ' so True means the utility ran to its end, not that each library registered.
            Using ProcesoRegistrar As New Process
                With ProcesoRegistrar
                    .StartInfo.FileName = RutaProgramaRegistrar
                    .StartInfo.WindowStyle = ProcessWindowStyle.Normal

                    .Start()
                    .WaitForExit()
                End With
            End Using
            strMensajeError = ""
            Return True
        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same checks and blocking launch as RegistrarControlesActiveX, but for the Imaging helper,
    ''' which receives the single argument false.
    ''' </summary>
    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
        Try

            Dim RutaProgramaRegistrar As String = _parent.Carpetas.Instalar.Raiz
            If Directory.Exists(RutaProgramaRegistrar) = False Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & RutaProgramaRegistrar
                Return False
            End If
            RutaProgramaRegistrar = Path.Combine(RutaProgramaRegistrar, "UtlNotarnet\ControlesImaging.exe")
            If File.Exists(RutaProgramaRegistrar) = False Then
                strMensajeError = "La utilidad para desbloquear los componentes activeX de Imaging no se ha encontrado en el lugar esperado. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & RutaProgramaRegistrar
                Return False
            End If

            Using ProcesoRegistrar As New Process
                With ProcesoRegistrar
                    .StartInfo.FileName = RutaProgramaRegistrar
                    .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    .StartInfo.Arguments = "false"
                    .Start()
                    .WaitForExit()
                End With
            End Using
            strMensajeError = ""

            Return True
        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try
    End Function
#End Region

End Class

' Runs two installer utilities from the server's installation folder and keeps a local record of
' the day ActiveX registration was last done. Folder locations and the local configuration store
' both come from the owning EnlaceNotarnet passed to the constructor. RegistradosHoy reads the
' stored day and AsignarRegistroHoy stamps today in the same "dd/MM/yyyy" form, so a caller can
' check before registering and stamp afterwards. Both launchers report failure through a ByRef
' message and a False return instead of throwing.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports DalneRel
Imports System.Diagnostics
Imports System.Globalization

''' <summary>
''' COM clients bind to these three identifiers for class, interface and events; the constants below
''' repeat them and must stay identical.
''' </summary>
<ComClass("d6b11bfc-46b7-47a0-855a-0ebf57401377", "f10360ab-9dbb-47ba-a5fb-42a7d404b2f2", "57a56512-62ee-4787-9622-0783f42dc5aa")> _
Public Class ClsActiveX

    Public Const ClassId As String = "d6b11bfc-46b7-47a0-855a-0ebf57401377"
    Public Const InterfaceId As String = "f10360ab-9dbb-47ba-a5fb-42a7d404b2f2"
    Public Const EventsId As String = "57a56512-62ee-4787-9622-0783f42dc5aa"

    ''' <summary>
    ''' Source of the installation folders and the configuration store; every property and method
    ''' below dereferences it, so it must not be Nothing.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub

#Region "Registro Controles activeX"

    ''' <summary>
    ''' Hidden from COM, so only code in this assembly reaches the configuration wrapper.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Raw text of the "Registrar-ActiveX"/"Fecha" entry in ConfLocal; the setter stores whatever
    ''' it is given without checking the format.
    ''' </summary>
    Public Property FechaRegistroActiveX() As String
        Get
            Return Me.InisNotarnet.ConfLocal.ReadEntry("Registrar-ActiveX", "Fecha", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry("Registrar-ActiveX", "Fecha", value)
        End Set
    End Property
    Public Function RegistradosHoy() As Boolean
        Dim fecha_leida As String = Me.FechaRegistroActiveX
        Dim fecha As DateTime = Nothing
        ' An empty or unparseable entry counts as not registered today. Parsing uses the same
        ' format and current culture with which the value is written.
        If DateTime.TryParseExact(fecha_leida, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, fecha) = False Then Return False
        ' Only the whole-day count matters: a stamp from yesterday gives Days = 1 and one dated
        ' tomorrow gives -1, and both return False.
        Dim dif As TimeSpan = DateTime.Today.Subtract(fecha)
        If dif.Days = 0 Then Return True Else Return False
    End Function
    Public Sub AsignarRegistroHoy()
        Dim fecha_leida As String
        Dim fecha As DateTime = Nothing
        Dim registrar As Boolean = True
        fecha_leida = Me.FechaRegistroActiveX
        ' registrar starts True and no branch sets it False, so whether the stored value is
        ' missing, malformed or from any day, today's date is written.
        If DateTime.TryParseExact(fecha_leida, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, fecha) = False Then
            registrar = True
        Else
            Dim dif As TimeSpan = DateTime.Today.Subtract(fecha)
            If dif.Days <> 0 Then registrar = True
        End If
        If registrar = True Then
            ' Uses the same pattern and culture that RegistradosHoy parses with, so the stamp
            ' reads back as today.
            fecha_leida = DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture)
            Me.FechaRegistroActiveX = fecha_leida
        End If
    End Sub
    ''' <summary>
    ''' True means the utility was found, started and has exited; the process exit code plays no
    ''' part in the result.
    ''' </summary>
    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean
        Try
            Dim ruta As String = _parent.Carpetas.Instalar.Raiz
            If Directory.Exists(ruta) = False Then
                ' Two carriage returns separate the message from the path it refers to.
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" + New String(Chr(13), 2) + ruta
                Return False
            End If
            ruta = Path.Combine(ruta, "UtlNotarnet\RegistrarLibreriasActiveX.exe")
            If File.Exists(ruta) = False Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" + New String(Chr(13), 2) + ruta
                Return False
            End If
            ' WaitForExit blocks the caller until the utility closes, and Using then disposes the
            ' Process. An exception from Start, such as a file that cannot be executed, lands in
            ' the Catch and its message is returned.
            Using proceso As New Process
                proceso.StartInfo.FileName = ruta
                proceso.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proceso.Start()
                proceso.WaitForExit()
            End Using
            strMensajeError = ""
            Return True
        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same folder and file checks and the same blocking launch as RegistrarControlesActiveX, but
    ''' runs ControlesImaging.exe with the single argument "false".
    ''' </summary>
    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
        Try
            Dim ruta As String = _parent.Carpetas.Instalar.Raiz
            If Directory.Exists(ruta) = False Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" + New String(Chr(13), 2) + ruta
                Return False
            End If
            ruta = Path.Combine(ruta, "UtlNotarnet\ControlesImaging.exe")
            If File.Exists(ruta) = False Then
                strMensajeError = "La utilidad para desbloquear los componentes activeX de Imaging no se ha encontrado en el lugar esperado. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" + New String(Chr(13), 2) + ruta
                Return False
            End If
            Using proceso As New Process
                proceso.StartInfo.FileName = ruta
                proceso.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proceso.StartInfo.Arguments = "false"
                proceso.Start()
                proceso.WaitForExit()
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

Imports System.IO
Imports System.Globalization

''' <summary>
''' Gestiona el registro de controles activeX y operaciones sobre esos registros.
''' </summary>
''' <remarks></remarks>
<Microsoft.VisualBasic.ComClass(ClsActiveX.ClassId, ClsActiveX.InterfaceId, ClsActiveX.EventsId)> _
Public Class ClsActiveX
    Implements IPrileMex.IActiveX
#Region "COM Interop"
    ''' <summary>
    ''' These identifiers fix the COM class, interface and events. Registered clients depend on
    ''' them, so they must stay as they are.
    ''' </summary>
    Public Const ClassId As String = "634F0487-D7AD-4368-AD26-E31CF02950E0"
    Public Const InterfaceId As String = "E661FFF3-B354-4D8C-8227-F4AB4DF46244"
    Public Const EventsId As String = "1340D7F6-08B7-4A06-B8C4-535710C31F88"
#End Region


    ''' <summary>
    ''' Crea un objeto para la gestión de la configuración de activeX en Notarnet
    ''' </summary>
    ''' <param name="parent">Un objeto singleton NotarnetConfig</param>
    ''' <remarks></remarks>
    Friend Sub New(parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    <System.Runtime.InteropServices.ComVisibleAttribute(False)> _
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
    Private ReadOnly _parent As ClsEnlaceNotarnet

    Private Const CnsRegistrarActiveXSeccION As String = "Registrar-ActiveX"
    Private Const CnsRegistrarActiveXIteM As String = "Fecha"

    ''' <summary>
    ''' Obtiene o almacena la fecha del día que los activeX se han registrado.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FechaRegistroActiveX As String Implements IPrileMex.IActiveX.FechaRegistroActiveX
        Get
            ' The value is empty when the key is missing. An empty text does not parse, so
            ' RegistradosHoy then reports the controls as not registered.
            Return Me.InisNotarnet.ConfLocal.ReadEntry(CnsRegistrarActiveXSeccION, CnsRegistrarActiveXIteM, "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.ConfLocal.WriteEntry(CnsRegistrarActiveXSeccION, CnsRegistrarActiveXIteM, value)
        End Set
    End Property

    ''' <summary>
    ''' Indica si la fecha de registro de los activeX almacenada en la configuración es la fecha actual
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RegistradosHoy() As Boolean Implements IPrileMex.IActiveX.RegistradosHoy
        Dim dtmRegistro As DateTime
        ' The stored text is read first in the day-month-year form that AsignarRegistroHoy
        ' writes, then with the current culture. Text that cannot be parsed
        ' counts as not registered.
        If DateTime.TryParseExact(Me.FechaRegistroActiveX, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, dtmRegistro) = False AndAlso _
            DateTime.TryParse(Me.FechaRegistroActiveX, dtmRegistro) = False Then Return False
        ' Today is at midnight and TimeSpan.Days truncates toward zero, so only a stored date
        ' of today gives 0. Yesterday gives 1 and tomorrow gives -1, and both return false.
        Dim lapso As TimeSpan = System.DateTime.Today.Subtract(dtmRegistro)
        If lapso.Days = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Records today as the registration date in the ConfLocal settings.
    ''' </summary>
    Public Sub AsignarRegistroHoy() Implements IPrileMex.IActiveX.AsignarRegistroHoy
        Dim dtmRegistro As DateTime = DateTime.MinValue
        Dim blnActualizar As Boolean = True
        Dim strFechaRegistro As String = Me.FechaRegistroActiveX
        If DateTime.TryParseExact(strFechaRegistro, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, dtmRegistro) = False Then
            blnActualizar = True
        Else
            Dim lapso As TimeSpan = System.DateTime.Today.Subtract(dtmRegistro)
            If lapso.Days <> 0 Then
                blnActualizar = True
            End If
        End If
        If blnActualizar Then
            ' In a custom format the slash stands for the current culture's date separator, so
            ' the stored text follows the culture that wrote it.
            strFechaRegistro = System.DateTime.Today.ToString("dd/MM/yyyy", CultureInfo.CurrentCulture)
            Me.FechaRegistroActiveX = strFechaRegistro
        End If
    End Sub

    ''' <summary>
    ''' Registra los controles activeX de Notarnet por medio de la utilidad basada en Notarnet con el método Warpper
    ''' </summary>
    ''' <param name="strMensajeError">Variable por referencia para informar una descripción breve de la causa del error</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean
        ' This function is not in the Implements list, so it is not a member of IActiveX.
        Try
            Dim rutaInstalacion As String = _parent.Carpetas.Instalar.Raiz
            ' The folder is checked before the file so the message says which one is missing.
            ' Each message ends with two carriage returns and the path.
            If Not Directory.Exists(rutaInstalacion) Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & rutaInstalacion
                Return False
            End If
            ' The utility sits at a fixed relative path below the installation root.
            rutaInstalacion = Path.Combine(rutaInstalacion, "UtlNotarnet\RegistrarLibreriasActiveX.exe")
            If Not File.Exists(rutaInstalacion) Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & rutaInstalacion
                Return False
            End If
            Using objProgramaLanzador As New System.Diagnostics.Process
                objProgramaLanzador.StartInfo.FileName = rutaInstalacion
                objProgramaLanzador.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                objProgramaLanzador.Start()
                ' This blocks the caller until the utility closes. The exit code is not read, so
                ' True only means the utility ran to its end, not that registration succeeded.
                objProgramaLanzador.WaitForExit()
            End Using
            ' Any message left by an earlier call is cleared, so callers get an empty text
            ' after success.
            strMensajeError = ""
            Return True
        Catch ex As Exception
            ' Any failure, such as a launch error, becomes False plus its message, and no
            ' exception reaches the caller.
            strMensajeError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Permite asignar los permisos para usar activeX en el sistema operativo y desbloquearlos o bloquearlos en Imaging de Notarnet
    ''' </summary>
    ''' <param name="strMensajeError">Variable por referencia en la que se asigna una descripción de la causa si la devolución es falso</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
        Try
            Dim rutaInstalacion As String = _parent.Carpetas.Instalar.Raiz
            If Not Directory.Exists(rutaInstalacion) Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & rutaInstalacion
                Return False
            End If
            rutaInstalacion = Path.Combine(rutaInstalacion, "UtlNotarnet\ControlesImaging.exe")
            If Not File.Exists(rutaInstalacion) Then
                strMensajeError = "La utilidad para desbloquear los componentes activeX de Imaging no se ha encontrado en el lugar esperado. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & rutaInstalacion
                Return False
            End If

            Using objProgramaLanzador As New System.Diagnostics.Process
                objProgramaLanzador.StartInfo.FileName = rutaInstalacion
                objProgramaLanzador.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                ' The utility receives the literal text false as its only argument.
                objProgramaLanzador.StartInfo.Arguments = "false"
                objProgramaLanzador.Start()
                objProgramaLanzador.WaitForExit()
            End Using
            strMensajeError = ""
            Return True
        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try
    End Function

End Class

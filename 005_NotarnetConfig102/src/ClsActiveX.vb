' Exposes to COM an object that records, in the local configuration file, the day the ActiveX
' components were last registered, and that launches two helper programs from the server install
' folder. RegistradosHoy and AsignarRegistroHoy both go through FechaRegistroActiveX, so they
' share one stored date string in day-first order. The two launcher methods first check that the
' install root and the helper executable exist. They then start the helper and wait for it to
' exit. They report failures through the ByRef message and a False result rather than by throwing.
Imports System.Runtime.InteropServices
Imports System.IO


''' <summary>
''' The three GUID constants give the COM class, its interface and its event interface fixed
''' identities that COM clients bind to.
''' </summary>
<ComClass(ClsActiveX.ClassId, ClsActiveX.InterfaceId, ClsActiveX.EventsId)> _
Public Class ClsActiveX

    Public Const ClassId As String = "7b558327-2d74-4de4-b6c5-59587714fe66"
    Public Const InterfaceId As String = "8ec23bb6-5758-49b4-8bf9-c3a4b65afb88"
    Public Const EventsId As String = "102527d2-7355-4ce7-aebe-5137dd923254"

    Private _parent As EnlaceNotarnet = Nothing
    ''' <summary>
    ''' Only code in this assembly can construct the object, passing the owning EnlaceNotarnet,
    ''' which supplies both the INI files and the folder locations. Every member reads through it,
    ''' so it must not be Nothing.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New()
        _parent = parent
    End Sub


    ''' <summary>
    ''' Hidden from COM, this forwards to the parent's INI set so the members below can reach the
    ''' local configuration.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property


    ''' <summary>
    ''' Stored as text in section Registrar-ActiveX, key Fecha. The setter writes whatever string it
    ''' is given, so the methods below read a value back as a date only if it is dd/MM/yyyy with the
    ''' current culture's separator.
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
        Dim fecha As Date
        ' An unparsable or absent entry counts as not registered today.
        If Not Date.TryParseExact(FechaRegistroActiveX, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, fecha) Then
            Return False
        End If
        ' Both dates fall at midnight, so Days is a whole count: a value stored yesterday gives 1
        ' and one dated tomorrow gives -1. Only the same calendar day gives 0.
        Dim difDias As TimeSpan = Date.Today.Subtract(fecha)
        If difDias.Days = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub AsignarRegistroHoy()
        Dim fecha As Date = Date.MinValue
        Dim seRegistra As Boolean = True
        Dim strFecha As String = FechaRegistroActiveX
        If Not Date.TryParseExact(strFecha, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, fecha) Then
            seRegistra = True
        Else
            Dim difDias As TimeSpan = Date.Today.Subtract(fecha)
            If difDias.Days <> 0 Then
                seRegistra = True
            End If
        End If
        If seRegistra Then
            ' The "/" in this pattern becomes the culture's date separator, and the readers above
            ' take the same pattern and culture, so the day-first order round-trips.
            strFecha = Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture)
            FechaRegistroActiveX = strFecha
        End If
    End Sub

    ''' <summary>
    ''' Returns True once the helper has started and exited. The helper's exit code is never read,
    ''' so True does not show that registration inside the helper worked.
    ''' </summary>
    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean
        Try
            Dim strRuta As String = _parent.Carpetas.Instalar.Raiz
            If Not Directory.Exists(strRuta) Then
                ' Two carriage returns separate the explanation from the path, so the path shows
                ' on its own line.
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & strRuta
                Return False
            End If
            strRuta = Path.Combine(strRuta, "UtlNotarnet\RegistrarLibreriasActiveX.exe")
            If Not File.Exists(strRuta) Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & strRuta
                Return False
            End If
            Using proceso As New Process
                proceso.StartInfo.FileName = strRuta
                proceso.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proceso.Start()
                ' Blocks the calling thread until the helper process closes.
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
    ''' Follows the same checks and flow as RegistrarControlesActiveX, but runs a different helper
    ''' and passes it the single argument "false".
    ''' </summary>
    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
        Try
            Dim strRuta As String = _parent.Carpetas.Instalar.Raiz
            If Not Directory.Exists(strRuta) Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & strRuta
                Return False
            End If
            strRuta = Path.Combine(strRuta, "UtlNotarnet\ControlesImaging.exe")
            If Not File.Exists(strRuta) Then
                strMensajeError = "La utilidad para desbloquear los componentes activeX de Imaging no se ha encontrado en el lugar esperado. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & strRuta
                Return False
            End If
            Using proceso As New Process
                proceso.StartInfo.FileName = strRuta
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



End Class

' Keeps the date this machine last registered the ActiveX components, in the local settings under
' section Registrar-ActiveX, key Fecha, and runs two helper programs from the server's install
' folder. RegistradosHoy and AsignarRegistroHoy both handle that date as text in the "dd/MM/yyyy"
' pattern with the current culture, so each can read what the other writes. The two launchers
' follow the same steps: check that the install root exists, check that the program under
' UtlLorvivex exists, then start it and wait. They report through a Boolean result plus a ByRef
' message. All settings access goes through the parent link's InisLorvivex.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.Globalization
Imports ISollaRa

<ComClass("B89E084B-0C23-4D42-8AAB-CDC174875FEA", "D8BA7167-8839-49D1-AD09-05C6A89D948E", "3CAD9928-08A6-40CD-8097-0C3426B44842")> _
Public Class ClsActiveX
    Implements ISollaRa.ClsActiveX

    ''' <summary>
    ''' Only code in this assembly can build the object; the parent supplies both the settings files
    ''' and the folder tree used below.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        Me._parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As SollaRa.ClsInisNotarnet
        Get
            ' Resolved through the parent on every access, so nothing is cached here.
            InisLorvivex = Me._parent.InisLorvivex
        End Get
    End Property
    Private _parent As SollaRa.ClsEnlaceLorvivex = Nothing
    Public Property FechaRegistroActiveX() As String Implements ISollaRa.ClsActiveX.FechaRegistroActiveX
        Get
            FechaRegistroActiveX = InisLorvivex.ConfLocal.ReadEntry("Registrar-ActiveX", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.ConfLocal.WriteEntry("Registrar-ActiveX", "Fecha", Value)
        End Set
    End Property
    Public Function RegistradosHoy() As Boolean Implements ISollaRa.ClsActiveX.RegistradosHoy
        Dim f As Date
        ' Fails on an empty setting, such as a machine that has never registered, or on text in
        ' another pattern or culture; both count as not registered today.
        If Date.TryParseExact(Me.FechaRegistroActiveX, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, f) = False Then
            RegistradosHoy = False
        Else
            ' Both dates have a midnight time, so the span is a whole number of days. If the
            ' stored date was yesterday, Days is 1 and the result is False. A stored future date
            ' gives a negative count, which is also False.
            Dim span As TimeSpan = Date.Today.Subtract(f)
            If span.Days = 0 Then
                RegistradosHoy = True
            Else
                RegistradosHoy = False
            End If
        End If
    End Function

    Public Sub AsignarRegistroHoy() Implements ISollaRa.ClsActiveX.AsignarRegistroHoy
        Dim f As New DateTime
        Dim Asignar As Boolean = True
        Dim sFecha As String = Me.FechaRegistroActiveX
        If Not Date.TryParseExact(sFecha, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, f) Then
            Asignar = True
        Else
            If Date.Today.Subtract(f).Days <> 0 Then
                Asignar = True
            End If
        End If
        If Asignar Then
            ' The "/" in this pattern becomes the current culture's date separator, and
            ' RegistradosHoy reads the text back with the same pattern and culture.
            sFecha = Date.Today.ToString("dd/MM/yyyy", CultureInfo.CurrentCulture)
            Me.FechaRegistroActiveX = sFecha
        End If
    End Sub

    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean

        Try
            Dim strRuta As String = Me._parent.Carpetas.Instalar.Raiz
            If Not Directory.Exists(strRuta) Then
                ' Chr(13) twice puts a blank line between the message and the path it failed on.
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(Chr(13), 2) & strRuta
                Return False
            End If
            ' The second argument holds a relative sub-path, so the program is looked for at
            ' Raiz\UtlLorvivex.
            strRuta = Path.Combine(strRuta, "UtlLorvivex\RegistrarLibreriasActiveX.exe")
            If Not File.Exists(strRuta) Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(Chr(13), 2) & strRuta
                Return False
            End If
            Using proceso As New System.Diagnostics.Process
                proceso.StartInfo.FileName = strRuta
                proceso.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proceso.Start()
                ' Blocks the caller until the helper closes. The exit code is not read, so True
                ' only means the program started and ended.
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
    ''' Same checks and wait as RegistrarControlesActiveX, but it runs ControlesImaging.exe and
    ''' passes the single command-line argument false.
    ''' </summary>
    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean
        Try
            Dim strRuta As String = Me._parent.Carpetas.Instalar.Raiz
            If Not Directory.Exists(strRuta) Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(Chr(13), 2) & strRuta
                Return False
            End If
            strRuta = Path.Combine(strRuta, "UtlLorvivex\ControlesImaging.exe")
            If Not File.Exists(strRuta) Then
                strMensajeError = "La utilidad para desbloquear los componentes activeX de Imaging no se ha encontrado en el lugar esperado. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(Chr(13), 2) & strRuta
                Return False
            End If
            Using proceso As New System.Diagnostics.Process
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

Option Strict On
Option Explicit On

Imports System.IO
Imports System.Diagnostics
Imports System.Globalization

''' <summary>
''' COM clients find this class through ClassId, InterfaceId and
''' EventsId, so all three must stay unchanged and must agree with each other.
''' </summary>
<ComClass(ClsActiveX.ClassId, ClsActiveX.InterfaceId, ClsActiveX.EventsId)> _
Public Class ClsActiveX
    Implements IWelveMex.ClsActiveX

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "EF307C72-754F-4533-B691-ACE1438A7508"
    Public Const EventsId As String = "172B35B5-EE61-4003-BA00-AC20029C4372"
    Public Const InterfaceId As String = "FED28205-910F-415B-92D5-0074B31B5593"
#End Region

#Region "Declaraciones"
    '
    ' Publicador del que heredamos
    ' (No puede ser pizá un atributo público que devuelva el objeto publicador, ya que fué publicado como clase Friend)
    Private _parent As ClsEnlaceNotarnet

#End Region

#Region "Procedimientos internos"

    ''' <summary>Inicializador de la clase. Inicializa la referencia al objeto ClsEnlaceLorvivex publicador</summary>
    ''' <param name="parent">Publicador de la clase</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        ' Set the publisher reference
        _parent = parent
    End Sub

    ''' <summary>Hace que el acceso a la libreria de INIS sea mas corto en el código</summary>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' This is resolved through the parent on every access, so the class keeps no INI state
            ' of its own.
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Implementación de la interfaz: RegistrosActiveX"
    Public Property FechaRegistroActiveX() As String Implements IWelveMex.ClsActiveX.FechaRegistroActiveX
        ''' <summary>Leer la fecha del utimos registro de activeX realizado</summary>
        ''' <value>En forma de string</value>
        ''' <returns>Cadena vacía si nunca se ha realizado el registro</returns>
        ''' <remarks>Se guarda en LORVIVEX.INI</remarks>
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Registrar-ActiveX", "Fecha", "")
        End Get
        ''' <summary>
        ''' Guarda la fecha del ultimo registro
        ''' </summary>
        ''' <param name="value">La fecha de último registro, pasar un string vacio si se quiere forzar una nueva comprobación</param>
        ''' <remarks>Se guarda en LORVIVEX.INI</remarks>
        Set(ByVal value As String)
            InisNotarnet.ConfLocal.WriteEntry("Registrar-ActiveX", "Fecha", value)
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the stored text parses as a date and that date is today. Empty or
    ''' unparseable text returns False. A date one or more days in the future also returns False.
    ''' </summary>
    Public Function RegistradosHoy() As Boolean Implements IWelveMex.ClsActiveX.RegistradosHoy
        '
        ' Variables
        '
        Dim datDatexx As DateTime
        Dim tspTimepa As TimeSpan
        '
        ' Existen registros
        '
        If Not DateTime.TryParseExact(FechaRegistroActiveX, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, datDatexx) Then
            '
            ' No se ha encontrado un formato válido para la fecha del último registro.
            ' Siempre se debe registrar
            '
            Return False
        Else
            '
            ' Calcular los dias que llevan sin registrar
            '
            tspTimepa = Date.Today.Subtract(datDatexx)
            ' Date.Today has no time part, so a date-only entry gives a whole-day difference:
            ' today gives 0, yesterday 1, tomorrow -1.
            Select Case tspTimepa.Days
                Case Is = 0
                    '
                    ' Se ha registrado hoy
                    '
                    Return True
                Case Else
                    '
                    ' Hace más de un día que no se han registrado los componentes ActiveX
                    '
                    Return False
            End Select
        End If
    End Function
    Public Sub AsignarRegistroHoy() Implements IWelveMex.ClsActiveX.AsignarRegistroHoy
        '
        ' Variables
        '
        Dim datDatexx As DateTime = Nothing
        Dim blnEscrib As Boolean = True
        Dim strDatpar As String
        '
        ' Existen registros
        '
        strDatpar = FechaRegistroActiveX
        If Not DateTime.TryParseExact(strDatpar, "dd/MM/yyyy", CultureInfo.CurrentCulture, DateTimeStyles.None, datDatexx) Then
            '
            ' La cadena de la fecha no representa al formato de fecha
            '
            blnEscrib = True
        Else
            '
            ' Calcular los dias que llevan sin registrar
            '
            Select Case (Date.Today.Subtract(datDatexx)).Days
                Case Is = 0
                    '
                    ' Ya está renovada la fecha del registro
                    '
                Case Else
                    '
                    ' Hace más de un día que no se han registrado los componentes ActiveX
                    '
                    blnEscrib = True
            End Select
        End If

        ' Guardar la fecha de hoy como la fecha del utilmo registro
        If blnEscrib Then
            ' In a custom format "/" is replaced by the current culture's date separator. The
            ' result has a two-digit day and month and a four-digit year, so day 5 of month 3 is
            ' written as 05 and 03.
            strDatpar = Date.Today.ToString("dd/MM/yyyy", CultureInfo.CurrentCulture)
            FechaRegistroActiveX = strDatpar
        End If
    End Sub
    ''' <summary>
    ''' Returns False with a message when the install folder or the tool is missing, or when
    ''' starting the tool throws. Returns True once the tool has exited, whatever its exit code.
    ''' </summary>
    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean Implements IWelveMex.ClsActiveX.RegistrarControlesActiveX
        '
        ' Variables
        '
        Dim strRutpar As String

        Try
            '
            ' Ruta a la utilidad
            '
            strRutpar = _parent.Carpetas.Instalar.Raiz
            ' Raiz is the server's Instalar folder. If the drive is unavailable, this check fails
            ' before the executable is looked for.
            If Not Directory.Exists(strRutpar) Then
                ' The two Chr(13) characters put a blank line between the text and the path.
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & _
                                  Chr(13) & _
                                  Chr(13) & _
                                  strRutpar
                Return False
            End If
            '
            ' Ruta + Nombre del exe
            '
            strRutpar = Path.Combine(strRutpar, "UtlLorvivex\RegistrarLibreriasActiveX.exe")
            If Not File.Exists(strRutpar) Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & _
                                  Chr(13) & _
                                  Chr(13) & _
                                  strRutpar
                Return False
            End If
            '
            ' Ejecutar la utilidad
            '
            With New Process
                .StartInfo.FileName = strRutpar
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                .Start()
                ' This blocks the calling thread, and with it the COM client, until the tool is
                ' closed.
                .WaitForExit()
            End With


            ' Fin correcto
            strMensajeError = ""
            Return True
        Catch exError As Exception
            strMensajeError = exError.Message
            Return False
        End Try

    End Function


    ''' <summary>
    ''' The checks and result rules are the same as RegistrarControlesActiveX, but for the imaging
    ''' tool.
    ''' </summary>
    Public Function DesactivarBloqueoImaging(ByRef strMensajeError As String) As Boolean Implements IWelveMex.ClsActiveX.DesactivarBloqueoImaging
        '
        ' Variables
        '
        Dim strRutpar As String

        Try
            '
            ' Ruta a la utilidad
            '
            strRutpar = _parent.Carpetas.Instalar.Raiz
            If Not Directory.Exists(strRutpar) Then
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & _
                                  Chr(13) & _
                                  Chr(13) & _
                                  strRutpar
                Return False
            End If
            '
            ' Ruta + Nombre del exe
            '
            strRutpar = Path.Combine(strRutpar, "UtlLorvivex\ControlesImaging.exe")
            If Not File.Exists(strRutpar) Then
                strMensajeError = "La utilidad para desbloquear los componentes activeX de Imaging no se ha encontrado en el lugar esperado. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & _
                                  Chr(13) & _
                                  Chr(13) & _
                                  strRutpar
                Return False
            End If
            '
            ' Ejecutar la utilidad
            '
            With New Process
                .StartInfo.FileName = strRutpar
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                ' The tool is started with the single argument "false".
                .StartInfo.Arguments = "false"
                .Start()
                .WaitForExit()
            End With

            ' Fin correcto
            strMensajeError = ""
            Return True
        Catch exError As Exception
            strMensajeError = exError.Message
            Return False
        End Try

    End Function

#End Region


End Class

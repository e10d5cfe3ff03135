' Records in the local configuration the day the ActiveX registration was last done, and runs two
' utilities from the server installation folder. The date is kept as dd/MM/yyyy text under section
' "Registrar-ActiveX", key "Fecha". RegistradosHoy reads that text back and AsignarRegistroHoy
' writes it, so both must use the same pattern and culture. The two launch methods check the
' install folder and the executable before starting it. They wait for it to exit and report
' failure through a ByRef message instead of throwing. Both the configuration and the folders are
' reached through the parent link object.
Option Compare Text

Imports IVelraNo_3_0_2
Imports System.Diagnostics

Imports System.Xml
Imports System.Globalization

Imports System.Runtime.InteropServices

Imports System.IO


Public Class ClsActiveX
    ''' <summary>
    ''' Link object passed by the Friend constructor, so only code in this assembly creates
    ''' instances; it supplies both the ini files and the folder paths.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    ''' <summary>
    ''' Asked of the parent on every use, so this always reaches the parent's current ini set, even
    ''' after the parent replaces it.
    ''' </summary>
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property


    ''' <summary>
    ''' Empty when the entry is absent, which RegistradosHoy treats as not registered today.
    ''' </summary>
    Public Property FechaRegistroActiveX() As String
        Get
            Return InisNotarnet.ConfLocal.ReadEntry("Registrar-ActiveX", "Fecha", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.ConfLocal.WriteEntry("Registrar-ActiveX", "Fecha", Value)
        End Set
    End Property

    ''' <summary>
    ''' True only when the stored text is a valid date equal to today; empty, malformed or other-day
    ''' values all give False.
    ''' </summary>
    Public Function RegistradosHoy() As Boolean
        Dim fecha As DateTime
        ' The text is parsed with the pattern and current culture used when the date was
        ' written.
        If DateTime.TryParseExact(FechaRegistroActiveX, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, fecha) = False Then Return False

        ' Both values are at midnight, so the difference is whole days. Days is 0 only for the
        ' same calendar date, and a stored date later than today gives a negative count and False.
        Dim diff As TimeSpan = DateTime.Today.Subtract(fecha)

        If diff.Days = 0 Then Return True

        Return False
    End Function

    ''' <summary>
    ''' After any call, the entry holds today's date in the same form RegistradosHoy parses, so a
    ''' later check that day returns True.
    ''' </summary>
    Public Sub AsignarRegistroHoy()
        Dim fecha As DateTime = Nothing

        Dim bEs As Boolean = True

        Dim strFecha As String = FechaRegistroActiveX
        If DateTime.TryParseExact(strFecha, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, fecha) = False Then
            bEs = True
        Else
            If DateTime.Today.Subtract(fecha).Days <> 0 Then
                bEs = True
            End If
        End If

        If bEs Then
            ' In a custom format "/" means the culture's date separator. The write here and the
            ' parse in RegistradosHoy therefore round-trip only under the same current culture.
            strFecha = DateTime.Today.ToString("dd/MM/yyyy", CultureInfo.CurrentCulture)
            FechaRegistroActiveX = strFecha
        End If

    End Sub

    ''' <summary>
    ''' Runs the registration utility from the UtlNotarnet subfolder of the server install root.
    ''' Returns True with an empty message once it has exited, or False with a readable message if
    ''' the folder or file is missing or anything throws.
    ''' </summary>
    Public Function RegistrarControlesActiveX(ByRef strMensajeError As String) As Boolean
        Try
            Dim strCarpeta As String = _parent.Carpetas.Instalar.Raiz
            If Directory.Exists(strCarpeta) = False Then
                ' Two carriage returns separate the explanation from the path that failed.
                strMensajeError = "No se ha encontrado la carpeta de instalación en el servidor" & New String(vbCr, 2) & strCarpeta
                Return False
            End If

            ' The subpath contains a backslash, so Path.Combine keeps it and the file is looked
            ' for one folder below the root.
            Dim strNombreArchivo As String = Path.Combine(strCarpeta, "UtlNotarnet\RegistrarLibreriasActiveX.exe")
            If File.Exists(strNombreArchivo) = False Then
                strMensajeError = "La utilidad para registrar componentes activeX no se ha encontrado en la ubicación esperada. Si se trata de una unidad de red, verifique que la letra de unidad está funcionando correctamente" & New String(vbCr, 2) & strNombreArchivo
                Return False
            End If

            Dim proceso As New Process
            With proceso
                .StartInfo.FileName = strNombreArchivo
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal

                .Start()

                ' Blocks the calling thread with no timeout until the utility closes. Its exit
                ' code is not read, so True means it ran to the end, not that registration
                ' succeeded.
                .WaitForExit()
            End With

            strMensajeError = ""

            Return True

        Catch ex As Exception
            strMensajeError = ex.Message
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Same check-run-wait flow as RegistrarControlesActiveX, but it starts ControlesImaging.exe
    ''' with the single argument "false" and has its own missing-file message.
    ''' </summary>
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

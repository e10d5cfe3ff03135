''' <summary>
''' Esta clase encapsula la configuración del control de versiones
''' </summary>
<Microsoft.VisualBasic.ComClass("BEB8D351-9D40-4241-BC44-3A18207696FD", "372687C2-7491-43A3-BAF1-59BDFE3C8E0C", "B0BCABEE-10B3-470D-BB54-65415DDA3DD5")> _
Public Class ClsCV
    Implements ISollaRa.ClsCV

    ''' <summary>
    ''' The paths below are read from the parent on each access and are not cached here.
    ''' </summary>
    Private _parent As ClsEnlaceLorvivex = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub

    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property

    ''' <summary>
    ''' ObtenerUrlActualizaciones checks this folder before the file, so a missing folder gives its
    ''' own message.
    ''' </summary>
    Public ReadOnly Property DirectorioCv() As String _
           Implements ISollaRa.ClsCV.DirectorioCv
        Get
            Return _parent.Carpetas.Instalar.CV
        End Get
    End Property

    Public ReadOnly Property PathCvMdb() As String _
           Implements ISollaRa.ClsCV.PathCvMdb
        Get
            Return _parent.Archivos.CvMdb
        End Get
    End Property

    Public ReadOnly Property BasesDatosLorvivexMdb() As String _
           Implements ISollaRa.ClsCV.BasesDatosLorvivexMdb
        Get
            Return _parent.Archivos.BasesDatosNotarnetMdb
        End Get
    End Property

    ''' <summary>
    ''' Returns True and sets strUrl only when the folder, the file and at least one Opciones row
    ''' all exist. On False only strMensajeError is set and strUrl is left unchanged. Errors from
    ''' opening the database or reading columns are thrown to the caller and do not become False.
    ''' </summary>
    Public Function ObtenerUrlActualizaciones( _
                        ByRef strUrl As String, _
                        ByRef strMensajeError As String) _
           As Boolean Implements ISollaRa.ClsCV.ObtenerUrlActualizaciones

        If Not IO.Directory.Exists(DirectorioCv) Then
            strMensajeError = "No se ha encontrado la carpeta en la que debe residir el archiv " & _
                              "odel control de versiones: " & DirectorioCv
            Return False
        End If

        If Not IO.File.Exists(PathCvMdb) Then
            strMensajeError = "No se ha encontrado el archivo de control de versiones en la " & _
                              "ubicación esperada: " & PathCvMdb
            Return False
        End If

        ' Unlike the connections in ClsConInfo, no workgroup system database or user is given
        ' here.
        Dim strConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                            "Data Source=" & PathCvMdb & ";"
        Using cnCV As New OleDb.OleDbConnection(strConnectionString)
            cnCV.Open()
            ' Only the first row is read. With no Order By, which row comes first is not specified
            ' when the table holds several rows.
            Using cmd As New OleDb.OleDbCommand("Select TOP 1 Opciones.* From Opciones", cnCV)
                Using dr As OleDb.OleDbDataReader = cmd.ExecuteReader

                    'No tendría porque existir ningún registro en su interior, comprobar
                    'que existe alguno
                    If Not dr.HasRows Then
                        strMensajeError = "El archivo de control de versiones no está configurado. La tabla '" & _
                                          "Opciones' está vacía"
                        Return False
                    End If
                    'De tenerlo, extraer sus datos
                    If Not dr.Read Then
                        strMensajeError = Me.GetType().Name & ".ObtenerUrlActualizaciones: Error inesperado. " & _
                                          "DataReader.HasRows indica true pero el método Read() falló"
                    End If

                    ' GetString needs a text value, so a null field in any of these four columns
                    ' throws.
                    Dim strServidorFTP As String = dr.GetString(dr.GetOrdinal("ServidorFTP"))
                    Dim strUsuarioFTP As String = dr.GetString(dr.GetOrdinal("UsuarioFTP"))
                    Dim strPasswordFTP As String = dr.GetString(dr.GetOrdinal("ContraseñaFTP"))
                    Dim strCarpetaActualizacionesFTP As String = dr.GetString(dr.GetOrdinal("CarpetaActualizacionesFTP"))

                    ' The result is the scheme, then user, colon, password, at-sign and server.
                    ' The folder is appended with no separator, so it must begin with a slash to
                    ' form a path.
                    strUrl = "ftp://" & strUsuarioFTP & ":" & strPasswordFTP & "@" & strServidorFTP & strCarpetaActualizacionesFTP
                End Using
            End Using
        End Using
        Return True
    End Function
 
End Class

' Exposes the version-control folder and database paths held by the parent object to COM callers,
' and builds the FTP address for updates from that database. ObtenerUrlActualizaciones checks that
' the folder exists, then that the .mdb file exists, then opens the file over Jet OLEDB and joins
' four fields of the first Opciones row into one URL. A missing folder, a missing file or an empty
' table returns False with a message, while errors from opening or reading the database are not
' caught here and reach the caller.
Imports IPrileMex

<ComClass("FAE96E6E-7075-4D8D-B361-C0B7C33F77EE", "84834AF0-52D9-4407-90F8-B193675A39D2", "52728B93-1838-444D-BE66-0F9626C9BF74")> _
Public Class ClsCV
    Implements IPrileMex.ICV


    ''' <summary>
    ''' Set once by the constructor and read on every property access, so this class caches no paths
    ''' of its own.
    ''' </summary>
    Friend _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public ReadOnly Property DirectorioCv As String Implements ICV.DirectorioCv
        Get
            Return _parent.Carpetas.Instalar.CV
        End Get
    End Property

    Public ReadOnly Property PathCvMdb As String Implements ICV.PathCvMdb
        Get
            Return _parent.Archivos.CvMdb
        End Get
    End Property

    ReadOnly Property BasesDatosNotarnetMdb As String Implements ICV.BasesDatosNotarnetMdb
        Get
            Return _parent.Archivos.BasesDatosNotarnetMdb
        End Get
    End Property

    ''' <summary>
    ''' strUrl is assigned only after the row is read, and strMensajeError is set on the failure
    ''' paths, so callers should test the return value before using either.
    ''' </summary>
    Function ObtenerUrlActualizaciones(ByRef strUrl As String, ByRef strMensajeError As String) As Boolean Implements ICV.ObtenerUrlActualizaciones
        If Not System.IO.Directory.Exists(DirectorioCv) Then
            strMensajeError = "No se ha encontrado la carpeta en la que debe residir el archiv odel control de versiones: " & DirectorioCv
            Return False
        End If
        If Not System.IO.File.Exists(PathCvMdb) Then
            strMensajeError = "No se ha encontrado el archivo de control de versiones en la ubicación esperada: " & PathCvMdb
            Return False
        Else
            ' Probamos a conectar
            Dim StrConexionCv As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PathCvMdb & ";"
            ' Opened with no workgroup file or credentials and closed by the Using blocks even
            ' when an early Return leaves them.
            Using cnCv As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(StrConexionCv)  ' Conexion ADO con la base de datos de control de versiones
                cnCv.Open()
                Using cm As New System.Data.OleDb.OleDbCommand("Select TOP 1 Opciones.* From Opciones", cnCv)
                    Using dr As System.Data.OleDb.OleDbDataReader = cm.ExecuteReader()
                        If Not dr.HasRows() Then
                            strMensajeError = "El archivo de control de versiones no está configurado. La tabla 'Opciones' está vacía"
                            Return False
                        End If
                        If Not dr.Read() Then
                            strMensajeError = Me.GetType().Name & ".ObtenerUrlActualizaciones: Error inesperado. DataReader.HasRows indica true pero el método Read() falló"
                        End If
                        ' GetString throws on a Null field, so all four FTP fields must hold text
                        ' in the Opciones row.
                        Dim ServidorFTP As String = dr.GetString(dr.GetOrdinal("ServidorFTP"))
                        Dim UsuarioFTP As String = dr.GetString(dr.GetOrdinal("UsuarioFTP"))

                        Dim ContraseñaFTP As String = dr.GetString(dr.GetOrdinal("ContraseñaFTP"))
                        Dim CarpetaActualizacionesFTP As String = dr.GetString(dr.GetOrdinal("CarpetaActualizacionesFTP"))
                        strUrl = "ftp://" & UsuarioFTP & ":" & ContraseñaFTP & "@" & ServidorFTP & CarpetaActualizacionesFTP
                    End Using

                End Using
            End Using

            Return True
        End If
    End Function


End Class

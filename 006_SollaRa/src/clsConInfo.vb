Option Strict On
Option Explicit On

<Microsoft.VisualBasic.ComClass("A2D597E0-555F-43CB-AE68-37ABFB8AF31F", "529AC9CD-0E49-4B05-9409-D807E315501B", "8D58A283-D836-470D-8DC7-D8D325BCF373")> _
Public Class ClsConInfo
    Implements IDisposable
    Implements ISollaRa.ClsConInfo

    Private _bInicializado As Boolean = False
    Private _parent As ClsEnlaceLorvivex = Nothing

    ' Conexiones ADO
    Private cnNotario As OleDb.OleDbConnection
    Private cnLorvivexConfig As OleDb.OleDbConnection

    Public Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub

    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property


#Region "Métodos Comunes"

    ''' <summary>
    ''' Tries each credential pair in turn and keeps the first one with which both databases open
    ''' and answer a query. On True both connections stay open for later calls. On False both fields
    ''' are Nothing.
    ''' </summary>
    Private Function AbrirDatabases() As Boolean
        'HOTFIX 2018W. Si hay que acceder al fichero con usuario/contraseña,
        'usar el de la gestoría. Si hay que conectarse como administrador, usar el del LorvivexSL
        Dim strUsuarioAdministrador As String = System.Text.Encoding.UTF7.GetString( _
                    New Byte() {65, 100, 109, 105, 110, 78, 111, 116, 97, 114, 110, 101, 116})
        Dim strUsuarioGestoria As String = System.Text.Encoding.UTF7.GetString( _
                    New Byte() {68, 101, 108, 101, 103, 97, 100, 111, 78, 111, 116, 97, 114, 110, 101, 116})
        Dim strContraseña As String = "<MDW_PASSWORD>"

        'Probar a entrar con el usuario del LorvivexSL, y si no, con el de la gestoría
        Dim strUsuarioAdministrador2 As String = System.Text.Encoding.UTF7.GetString( _
                    New Byte() {65, 100, 109, 105, 110})

        ' Order matters: a later pair is tried only after the earlier one threw. The third pair
        ' uses an empty password.
        Dim Credenciales As String()() = {New String() {strUsuarioAdministrador, strContraseña}, _
                                          New String() {strUsuarioGestoria, strContraseña}, _
                                          New String() {strUsuarioAdministrador2, ""}}

        For Each credencial As String() In Credenciales
            Dim strUsuario As String = credencial(0)
            Dim strPassword As String = credencial(1)

            'HOTFIX 2019W Para acceder a archivos protegidos por
            'Workgroup hay que añadir el acceso al workgroup sec
            Try
                ' Both connections use the same workgroup file, so the user and password are
                ' checked against it. A database secured by that workgroup will not open without
                ' the System Database entry.
                Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                     "Data Source=" & _parent.Archivos.NotarioMdb & ";" & _
                                     "Jet OLEDB:System Database=" & _parent.Archivos.Mdw & ";" & _
                                     "User ID=" & strUsuario & ";" & _
                                     "Password=" & strPassword & ";"
                cnNotario = New OleDb.OleDbConnection(strConnection)
                ' cnNotario is opened first. If anything after this point fails, it is closed
                ' again, so both connections always end up with the same user.
                cnNotario.Open()

                '16/07/2013
                'Sentencia nueva para comprobar que se puede abrir el archivo notario.mdb
                Using comando As New OleDb.OleDbCommand("Select Count(*) From Escrituras", cnNotario)
                    '19/07/2013
                    'Sustituido 'ExecuteNonQuery' por 'ExecuteReader()'
                    comando.ExecuteReader().Close()
                End Using

                '16/07/2013
                'Sustituido 'Versiones_Historial' por 'NIU_ActosJuridicos'
                '19/07/2013 Sustituido 'ExecuteNonQuery' por 'ExecuteReader()'
                strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                "Data Source=" & _parent.Archivos.NotarnetConfigMdb & ";" & _
                                "Jet OLEDB:System Database=" & _parent.Archivos.Mdw & ";" & _
                                "User ID=" & strUsuario & ";" & _
                                "Password=" & strPassword & ";"
                cnLorvivexConfig = New OleDb.OleDbConnection(strConnection)
                cnLorvivexConfig.Open()

                '19/07/2013. HOTFIX 2020W
                Using comando As New OleDb.OleDbCommand("Select Count(*) From NIU_ActosJuridicos", cnLorvivexConfig)
                    '19/07/2013
                    'Sustituido 'ExecuteNonQuery' por 'ExecuteReader()'
                    comando.ExecuteReader().Close()
                End Using

                Return True
            Catch ex As Exception
                'En caso de que cualquier abertura de fichero falle, cerrar las conexiones
                For Each cn As OleDb.OleDbConnection In {cnNotario, cnLorvivexConfig}
                    ' A connection not yet created at the time of the failure is still Nothing
                    ' here. The resulting exception is swallowed like any close error.
                    Try
                        cn.Close()
                    Catch ex2 As Exception
                        'Si algo falla lo ignoramos. Tampoco pasará mucho...
                    End Try
                Next
                ' Both are cleared so that a half-open state from this pair is never reused with
                ' the next one.
                cnNotario = Nothing
                cnLorvivexConfig = Nothing

                'Este sencillamente continuará con el siguiente enlace
            End Try
        Next

        'No hemos podido abrir ningún cnNotario, así que salir con False
        Return False
    End Function

    ''' <summary>
    ''' Opens the databases on first use. If that fails it throws and _bInicializado stays False, so
    ''' the next call tries again. Returns a new table on every call, and the connections stay open
    ''' between calls.
    ''' </summary>
    Public Function GetData( _
                  ByVal bd As ISollaRa.ClsConInfo.EnumBaseDatos, _
                  ByVal strSQL As String) _
           As DataTable _
           Implements ISollaRa.ClsConInfo.GetData

        'Abrir las bases si es la primera vez que nos piden acceso a ellas
        If Not _bInicializado Then
            If Not AbrirDatabases() Then
                Throw New Exception("Error abriendo las bases de datos")
            End If
            _bInicializado = True
        End If

        Dim cn As OleDb.OleDbConnection = Nothing
        Select Case bd
            ' Only these two enum values select a connection. Any other value leaves cn as
            ' Nothing.
            Case ISollaRa.ClsConInfo.EnumBaseDatos.Notario
                cn = cnNotario
            Case ISollaRa.ClsConInfo.EnumBaseDatos.LorvivexConfig
                cn = cnLorvivexConfig
        End Select

        Dim dt As New DataTable
        Dim cmd As New OleDb.OleDbCommand(strSQL, cn)
        Using da As New OleDb.OleDbDataAdapter(cmd)
            da.Fill(dt)
        End Using

        ' Drops only the local reference. The shared connection is closed in Dispose.
        cn = Nothing
        Return dt
    End Function

    ''' <summary>
    ''' Copies only columns whose name exists in both tables; target columns missing from the result
    ''' keep their default values. Returns the total row count of dataTable, including earlier rows:
    ''' 3 existing rows plus 2 fetched return 5.
    ''' </summary>
    Public Function FillFromSQL( _
                  ByVal dataTable As DataTable, _
                  ByVal bd As ISollaRa.ClsConInfo.EnumBaseDatos, _
                  ByVal strSQL As String) _
           As Integer _
           Implements ISollaRa.ClsConInfo.FillFromSQL

        Dim dt As DataTable = GetData(bd, strSQL)

        'En este momento hay que transferir las filas recién extraidas de la BBDD
        'a la tabla dada por dataTable
        Dim nombresColumnas As New List(Of String)
        For Each columnaFuente As DataColumn In dt.Columns
            If dataTable.Columns.IndexOf(columnaFuente.ColumnName) <> -1 Then
                nombresColumnas.Add(columnaFuente.ColumnName)
            End If
        Next

        Dim rowNewRow As DataRow
        For Each rowFuente As DataRow In dt.Rows
            rowNewRow = dataTable.NewRow
            For Each columna As String In nombresColumnas
                rowNewRow(columna) = rowFuente(columna)
            Next
            ' If Add throws (for example, a constraint on a column the query did not fill), the
            ' rows already added stay in dataTable.
            dataTable.Rows.Add(rowNewRow)
        Next

        Return dataTable.Rows.Count
    End Function

    ''' <summary>
    ''' Same lazy opening as GetData. Runs a statement that returns no rows.
    ''' </summary>
    Public Sub Execute(ByVal bd As ISollaRa.ClsConInfo.EnumBaseDatos, _
                       ByVal strSQL As String) _
           Implements ISollaRa.ClsConInfo.Execute

        'Abrir las bases si es la primera vez que nos piden acceso a ellas
        If Not _bInicializado Then
            If Not AbrirDatabases() Then
                Throw New Exception("Error abriendo las bases de datos")
            End If
            _bInicializado = True
        End If

        Dim cn As OleDb.OleDbConnection = Nothing
        Select Case bd
            Case ISollaRa.ClsConInfo.EnumBaseDatos.Notario
                cn = cnNotario
            Case ISollaRa.ClsConInfo.EnumBaseDatos.LorvivexConfig
                cn = cnLorvivexConfig
        End Select

        Using cmd As New OleDb.OleDbCommand(strSQL, cn)
            cmd.ExecuteNonQuery()
        End Using

        cn = Nothing
    End Sub

    ''' <summary>
    ''' The check below duplicates the one inside GetData. Either one is enough to open the
    ''' databases.
    ''' </summary>
    Public ReadOnly Property VersionGestionELorvivex() As String _
           Implements ISollaRa.ClsConInfo.VersionGestionELorvivex
        Get
            'Abrir las bases si es la primera vez que nos piden acceso a ellas
            If Not _bInicializado Then
                If Not AbrirDatabases() Then
                    Throw New Exception("Error abriendo las bases de datos")
                End If
                _bInicializado = True
            End If

            Dim strVersion As String = ""
            Dim dt As DataTable = GetData( _
                                    ISollaRa.ClsConInfo.EnumBaseDatos.Notario, _
                                    "Select Max(VersionFinal) as VersionGestion From Versiones_Historial Where Gestion = True")
            If dt.Rows.Count > 0 Then
                Dim temp As String = dt.Rows(0)("VersionGestion").ToString
                ' Without a dot the value must have at least 12 digits: 201903121045 becomes
                ' 2019.03.12.10.45. Any characters after the twelfth are dropped.
                If temp.IndexOf(".") <> -1 Then
                    'Significa que en el fichero ya está almacenada la versión con el formato
                    'aaaa.mm.dd.hh.mm
                    strVersion = temp
                ElseIf temp.Length > 0 Then
                    'Hay que transformar la versión en el formato numérico al formato textual
                    strVersion = temp.Substring(0, 4) & "." & _
                                 temp.Substring(4, 2) & "." & _
                                 temp.Substring(6, 2) & "." & _
                                 temp.Substring(8, 2) & "." & _
                                 temp.Substring(10, 2)
                End If
            End If

            Return strVersion
        End Get
    End Property
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Para detectar llamadas redundantes

    ' IDisposable
    Protected Overridable Sub Dispose( _
                disposing As Boolean)

        ' Each connection is closed in its own Try, so a failure on the first (or one never
        ' opened) does not skip the second.
        If Not Me.disposedValue Then
            Try
                cnNotario.Close()
            Catch ex As Exception
                'No hay nada que hacer aquí
            Finally
                cnNotario = Nothing
            End Try
            Try
                cnLorvivexConfig.Close()
            Catch ex As Exception
                'No hay nada que hacer
            Finally
                cnLorvivexConfig = Nothing
            End Try
        End If

        ' Set even on the first call, so a second Dispose does nothing.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic agrega este código para implementar correctamente el modelo Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' No cambie este código. Coloque el código de limpieza en Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region
End Class

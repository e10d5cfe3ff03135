' Gives COM callers query and command access to two Jet databases, the notary database and the
' configuration database, over connections that stay open for the object's lifetime. The first
' call to GetData, Execute or VersionGestionENotarnet opens both through AbrirDatabases, and the
' _bInicializado flag stops later calls from reopening them. FillFromSQL builds on GetData to copy
' matching columns into a caller's table. Dispose closes both connections, so callers should
' dispose the object when finished with it.
Option Explicit On
Imports IPrileMex
Imports System
Imports System.Data.OleDb
<ComClass("7AAD8933-BE8E-4BBA-AD60-F21E0693FD72", "8F26981B-E727-4949-B1F4-8F9183A969E9", "49EF259B-23DC-401B-B9E8-83FB06B0EF7C")> _
Public Class ClsConInfo
    Implements IConInfo
    Implements IDisposable
    ''' <summary>
    ''' Becomes True only after AbrirDatabases succeeds; until then each entry point retries the
    ''' whole login sequence.
    ''' </summary>
    Private _bInicializado As Boolean = False
    Friend _parent As ClsEnlaceNotarnet = Nothing
    Private cnNotario As OleDbConnection
    Private cnNotarnetConfig As OleDbConnection
    Public Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub

    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Tries the credential rows in array order. For each row it opens the notary database, then
    ''' the configuration database, both against the Mdw workgroup file, and runs a count query on
    ''' each to prove the user can read a table there. It returns True for the first row where all
    ''' four steps succeed; any exception closes and clears both connections before the next row is
    ''' tried, and False means every row failed.
    ''' </summary>
    Private Function AbrirDatabases() As Boolean
        Dim strAdminNotarnet As String = System.Text.Encoding.UTF7.GetString(New Byte() {&H41, &H64, &H6D, &H69, &H6E, &H4E, &H6F, &H74, &H61, &H72, &H6E, &H65, &H74})
        Dim strDelegadoNotarnet As String = System.Text.Encoding.UTF7.GetString(New Byte() {&H44, &H65, &H6C, &H65, &H67, &H61, &H64, &H6F, &H4E, &H6F, &H74, &H61, &H72, &H6E, &H65, &H74})
        Dim pwdAdmin As String = "<JET_WORKGROUP_PASSWORD>"
        Dim strAdmin As String = System.Text.Encoding.UTF7.GetString(New Byte() {&H41, &H64, &H6D, &H69, &H6E})
        ' Each row is {user, password}; the first two rows share pwdAdmin and the third has an
        ' empty password.
        Dim usuarios As String(,) = New String(,) {{strAdminNotarnet, pwdAdmin}, {strDelegadoNotarnet, pwdAdmin}, {strAdmin, ""}}
        Dim i As Integer = 0
        While i < usuarios.GetLength(0)
            Dim strUsuario As String = usuarios(i, 0)
            Dim strPwd As String = usuarios(i, 1)
            Try
                Dim cantConexionNotario As String
                cantConexionNotario = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _parent.Archivos.NotarioMdb & ";Jet OLEDB:System Database=" & _parent.Archivos.Mdw & ";User ID=" & strUsuario & ";Password=" & strPwd & ";"
                cnNotario = New OleDbConnection(cantConexionNotario)
                cnNotario.Open()

                ' The count is discarded; the query only has to run without raising an error.
                Using comTest As OleDbCommand = New OleDbCommand("Select Count(*) From Escrituras", cnNotario)
                    comTest.ExecuteScalar()
                End Using
                cantConexionNotario = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _parent.Archivos.NotarnetConfigMdb & ";Jet OLEDB:System Database=" & _parent.Archivos.Mdw & ";User ID=" & strUsuario & ";Password=" & strPwd & ";"
                cnNotarnetConfig = New OleDbConnection(cantConexionNotario)
                cnNotarnetConfig.Open()

                Using comTest2 As OleDbCommand = New OleDbCommand("Select Count(*) From NIU_ActosJuridicos", cnNotarnetConfig)
                    comTest2.ExecuteScalar()
                End Using
                Return True
            Catch ex As Exception
                ' If the failure came before the second connection was created, one entry here is
                ' Nothing, and the NullReferenceException from Close is swallowed by the inner
                ' Catch.
                For Each con In New OleDbConnection() {cnNotario, cnNotarnetConfig}
                    Try
                        con.Close()
                    Catch ex2 As Exception
                    End Try
                Next
                cnNotario = Nothing
                cnNotarnetConfig = Nothing
            End Try
            i = i + 1
        End While

        Return False
    End Function

    ''' <summary>
    ''' Opens the databases on first use, picks the connection by enum value and fills a fresh
    ''' DataTable with the query's result. Any enum value other than the two handled leaves conexion
    ''' as Nothing, and the fill then raises an error.
    ''' </summary>
    Public Function GetData(ByVal bd As IConInfo.EnumBaseDatos, ByVal strSQL As String) As DataTable Implements IConInfo.GetData
        If Not _bInicializado Then
            If Not AbrirDatabases() Then
                Throw New Exception("Error abriendo las bases de datos")
            End If
            _bInicializado = True
        End If

        Dim conexion As OleDbConnection = Nothing
        Select Case bd
            Case IConInfo.EnumBaseDatos.Notario
                conexion = cnNotario
            Case IConInfo.EnumBaseDatos.LorvivexConfig
                conexion = cnNotarnetConfig
            Case Else
        End Select
        Dim dt As New DataTable
        Dim cm As OleDbCommand = New OleDbCommand(strSQL, conexion)
        Using dr As OleDbDataAdapter = New OleDbDataAdapter(cm)
            dr.Fill(dt)
        End Using
        conexion = Nothing
        Return dt
    End Function

#Region "FillFromSQL"
    ''' <summary>
    ''' Copies only columns present in both tables by name: source columns A, B, C into a table with
    ''' B, C, D fill B and C and leave D at its default. The return is the table's total row count,
    ''' so a table holding 5 rows that receives 3 returns 8.
    ''' </summary>
    Public Function FillFromSQL(ByVal dataTable As DataTable, bd As IConInfo.EnumBaseDatos, ByVal strSQL As String) As Integer Implements IConInfo.FillFromSQL
        Dim datatableSource As DataTable = GetData(bd, strSQL)
        Dim ColumnsIntersection As New List(Of String)

        For Each column As DataColumn In datatableSource.Columns
            If dataTable.Columns.IndexOf(column.ColumnName) <> -1 Then
                ColumnsIntersection.Add(column.ColumnName)
            End If
        Next
        For Each rowSource As DataRow In datatableSource.Rows
            Dim rowDest As DataRow = dataTable.NewRow

            For Each strColumn As String In ColumnsIntersection
                rowDest(strColumn) = rowSource(strColumn)
            Next
            dataTable.Rows.Add(rowDest)

        Next
        Return dataTable.Rows.Count
    End Function
#End Region
    ''' <summary>
    ''' Same lazy opening and connection choice as GetData; the affected-row count from
    ''' ExecuteNonQuery is discarded.
    ''' </summary>
    Public Sub Execute(bd As IConInfo.EnumBaseDatos, ByVal strSQL As String) Implements IConInfo.Execute
        If Not _bInicializado Then
            If Not AbrirDatabases() Then
                Throw New Exception("Error abriendo las bases de datos")
            End If
            _bInicializado = True
        End If
        Dim conexion As OleDbConnection = Nothing
        Select Case bd
            Case IConInfo.EnumBaseDatos.Notario
                conexion = cnNotario
            Case IConInfo.EnumBaseDatos.LorvivexConfig
                conexion = cnNotarnetConfig
            Case Else
        End Select

        Using cm As OleDbCommand = New OleDbCommand(strSQL, conexion)
            cm.ExecuteNonQuery()
        End Using
        conexion = Nothing
    End Sub

    ''' <summary>
    ''' Reformats a 12-character version with no dot into dotted groups: "201503120930" becomes
    ''' "2015.03.12.09.30". A value that already holds a dot, or is shorter than 12, is returned as
    ''' is; a Null Max gives "" through ToString and so yields "".
    ''' </summary>
    Public ReadOnly Property VersionGestionENotarnet() As String Implements IConInfo.VersionGestionELorvivex
        Get
            If Not _bInicializado Then
                If Not AbrirDatabases() Then
                    Throw New Exception("Error abriendo las bases de datos")
                End If
                _bInicializado = True
            End If
            Dim strVerGestion As String = ""
            Dim dt As DataTable = GetData(IConInfo.EnumBaseDatos.Notario, "Select Max(VersionFinal) as VersionGestion From Versiones_Historial Where Gestion = True")
            If dt.Rows.Count > 0 Then
                Dim strIVerGestion = dt.Rows(0)("VersionGestion").ToString
                If strIVerGestion.IndexOf(".") <> -1 OrElse strIVerGestion.Length < 12 Then
                    strVerGestion = strIVerGestion
                Else
                    strVerGestion = strIVerGestion.Substring(0, 4) & "." & strIVerGestion.Substring(4, 2) & "." & strIVerGestion.Substring(6, 2) & "." & strIVerGestion.Substring(8, 2) & "." & strIVerGestion.Substring(10, 2)
                End If
            End If
            Return strVerGestion
        End Get

    End Property

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Para detectar llamadas redundantes

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If cnNotario IsNot Nothing Then
                Try
                    cnNotario.Close()
                Catch ex As Exception

                Finally
                    cnNotario = Nothing
                End Try
            End If
            If cnNotarnetConfig IsNot Nothing Then
                Try
                    cnNotarnetConfig.Close()
                Catch ex As Exception

                Finally
                    cnNotarnetConfig = Nothing
                End Try
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic agrega este código para implementar correctamente el modelo desechable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' No cambie este código. Coloque el código de limpieza en Dispose(disposing como Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

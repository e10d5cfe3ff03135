' Declares database access where EnumBaseDatos picks which of two databases to use. GetData
' returns a new DataTable, FillFromSQL loads the caller's own DataTable and returns an Integer,
' and Execute returns nothing.
Imports System.Data
Imports System.Runtime.InteropServices

<Guid("8BE040E9-11EC-4F70-A724-ACDC91AB7C84")> _
Public Interface IConInfo
    Overloads Function GetData(ByVal bd As EnumBaseDatos, ByVal strSQL As String) As DataTable
    Function FillFromSQL(ByVal dataTable As DataTable, ByVal bd As EnumBaseDatos, ByVal strSQL As String) As Integer
    Overloads Sub Execute(ByVal bd As EnumBaseDatos, ByVal strSQL As String)
    ReadOnly Property VersionGestionELorvivex As String

    <Guid("F6D1A33F-8819-4B89-8BBB-B481695A1440")> _
    Enum EnumBaseDatos
        ''' <summary>
        ''' The explicit values 0 and 1 are what COM clients pass, so renumbering silently redirects
        ''' them to the other database.
        ''' </summary>
        Notario = 0
        LorvivexConfig = 1
    End Enum
End Interface

''' <summary>
''' Declares, under a fixed COM Guid, SQL access where each call names a target through the nested
''' EnumBaseDatos and passes SQL text. GetData returns a DataTable, FillFromSQL fills a given table
''' and returns an Integer, and Execute returns nothing.
''' </summary>
<System.Runtime.InteropServices.Guid("523F9B68-A003-4737-B068-2CCC20A1877D")> _
Public Interface ClsConInfo

    Enum EnumBaseDatos
        Notario
        LorvivexConfig
    End Enum

    Function GetData(ByVal bd As ClsConInfo.EnumBaseDatos, ByVal strSQL As String) As DataTable
    Function FillFromSQL(ByVal dataTable As DataTable, ByVal bd As ClsConInfo.EnumBaseDatos, ByVal strSQL As String) As Integer
    Sub Execute(ByVal bd As ClsConInfo.EnumBaseDatos, ByVal strSQL As String)
    ReadOnly Property VersionGestionELorvivex() As String

End Interface

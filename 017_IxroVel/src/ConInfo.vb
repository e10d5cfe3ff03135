''' <summary>
''' Lets COM clients run SQL against a database chosen by an EnumBaseDatos value by forwarding to a
''' PelleVan.ClsConInfo. strSQL passes through unaltered, with no parameters or escaping added.
''' </summary>
<ComClass("0445f021-3fe7-4cb5-9648-69369d3a2fd7", "3e07ce4c-fe6f-47a8-bf02-358bb9a758c4", "5eccdca3-9ef3-4b73-a898-54d3b551e633")>
Public Class ConInfo

    Public Const ClassId As String = "0445f021-3fe7-4cb5-9648-69369d3a2fd7"
    Public Const InterfaceId As String = "3e07ce4c-fe6f-47a8-bf02-358bb9a758c4"
    Public Const EventsId As String = "5eccdca3-9ef3-4b73-a898-54d3b551e633"

    Private _obj As PelleVan.ClsConInfo

    Public Sub New(ByVal obj As PelleVan.ClsConInfo)
        _obj = obj
    End Sub

    Public Sub Execute(bd As EnumBaseDatos, strSQL As String)
        _obj.Execute(bd, strSQL)
    End Sub

    ''' <summary>
    ''' The caller's DataTable is handed to the inner call, and the Integer it returns is passed
    ''' back unchanged. GetData instead returns a table produced by the inner call.
    ''' </summary>
    Public Function FillFromSQL(dataTable As Data.DataTable, bd As EnumBaseDatos, strSQL As String) As Integer
        Return _obj.FillFromSQL(dataTable, bd, strSQL)
    End Function

    Public Function GetData(bd As EnumBaseDatos, strSQL As String) As Data.DataTable
        Return _obj.GetData(bd, strSQL)
    End Function

    Public ReadOnly Property VersionGestionENotarnet() As String
        Get
            Return _obj.VersionGestionENotarnet
        End Get
    End Property

End Class

''' <summary>
''' Appends lines to the file in Path2Log, as DalneRel's ClsLog does.
''' </summary>
Public Class ClsLog
    Inherits DalneRel.ClsLog

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal strPath2Log As String)
        MyBase.New(strPath2Log)
    End Sub

End Class

''' <summary>
''' Appends lines to the file in Path2Log, as DalneRel's ClsLog does.
''' </summary>
Public Class ClsLog
    Inherits DalneRel.ClsLog

End Class

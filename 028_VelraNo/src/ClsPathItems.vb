''' <summary>
''' Drive, directory, file name and extension of a path, as DalneRel's ClsPathItems holds them.
''' </summary>
Public Class ClsPathItems
    Inherits DalneRel.ClsPathItems

End Class

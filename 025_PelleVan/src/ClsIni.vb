''' <summary>
''' PelleVan's INI reader and writer: the one of the older core DalneRel, under this library's name.
''' </summary>
Public Class ClsIni
    Inherits DalneRel.ClsIni

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal strIniFilePath As String)
        MyBase.New(strIniFilePath)
    End Sub

End Class

''' <summary>
''' How a missing folder is reported (VerificarCarpetasNoIU): as an error, a warning, or not at all.
''' A property carries at most one.
''' </summary>
<AttributeUsage(AttributeTargets.Property, Inherited:=True, AllowMultiple:=False)> _
Public Class IImportanciaCarpetaAttribute
    Inherits Attribute

    Public Enum ImportanciaCarpetaEnum As Integer
        GenerarError = 0
        GenerarAviso = 1
        Ignorar = 2
    End Enum

    Private ReadOnly _ImportanciaCarpeta As ImportanciaCarpetaEnum

    Public Sub New(ByVal importancia As ImportanciaCarpetaEnum)
        _ImportanciaCarpeta = importancia
    End Sub

    Public ReadOnly Property ImportanciaCarpeta() As ImportanciaCarpetaEnum
        Get
            Return _ImportanciaCarpeta
        End Get
    End Property
End Class

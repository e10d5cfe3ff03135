' Defines an attribute, one per property and inherited by overrides, that tags a folder property
' with a level of GenerarError, GenerarAviso or Ignorar. These levels are exposed to COM through
' the enum's Guid.
Imports System.Runtime.InteropServices

<AttributeUsage(AttributeTargets.Property, AllowMultiple:=False, Inherited:=True)> _
Public Class ImportanciaCarpetaAttribute
    Inherits System.Attribute

#Region "Clases"

#Region "Enumeraciones"
    <Guid("7F7263E2-C1E9-44c9-90EC-A1BA9E50FE97")> _
    Public Enum ImportanciaCarpetaEnum
        GenerarError = 0
        GenerarAviso = 1
        Ignorar = 2
    End Enum
#End Region

#End Region

#Region "Constructores y destructores"

    Public Sub New(ByVal importanciaCarpeta As ImportanciaCarpetaEnum)
        _ImportanciaCarpeta = importanciaCarpeta
    End Sub

#End Region

#Region "Variables privadas"

    ''' <summary>
    ''' The only constructor always overwrites this field, so the GenerarAviso initializer never
    ''' survives construction.
    ''' </summary>
    Private _ImportanciaCarpeta As ImportanciaCarpetaEnum = ImportanciaCarpetaEnum.GenerarAviso

#End Region

    Public ReadOnly Property ImportanciaCarpeta() As ImportanciaCarpetaEnum
        Get
            Return _ImportanciaCarpeta
        End Get
    End Property

End Class

''' <summary>
''' Declares a COM-visible interface for a numbered set of entries, with a read-only count and
''' per-number name, short name, contact and Sexo fields, plus a read-only stamp path. Nombre is the
''' default property, so obj(n) reads the name.
''' </summary>
<System.Runtime.InteropServices.Guid("C9376D0B-19AF-49B8-84ED-9BA13B7E924F")> _
Public Interface ClsNotarios

#Region "Datos de los notar"

    ReadOnly Property NumeroNotarios() As Integer

    Default Property Nombre(ByVal intNumNotario As Integer) As String
    Property NombreCorto(ByVal intNumNotario As Integer) As String
    Property Direccion(ByVal intNumNotario As Integer) As String
    Property Telefono(ByVal intNumNotario As Integer) As String
    Property Fax(ByVal intNumNotario As Integer) As String

    Property Sexo(ByVal intNumNotario As Integer) As String
    ReadOnly Property RutaSello(ByVal intNumNotario As Integer) As String

#End Region

End Interface

''' <summary>
''' Declares a COM-visible interface holding two read-write String list formats for date tools.
''' </summary>
<System.Runtime.InteropServices.Guid("C1662388-7DBA-4F6F-B6BE-AA1AECF1CBC3")> _
Public Interface ClsUltimoValorUsado

    Property CalculadoraFechas_ListaFormato() As String
    Property PedirFecha_ListaFormato() As String
End Interface

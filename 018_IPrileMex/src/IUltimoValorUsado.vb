Imports System.Runtime.InteropServices
''' <summary>
''' Interface para organizar la tabla de Otros valores de configuración de Escrituras.
'''</summary>
<Guid("33308060-F4EA-4F21-A904-9833F4919E09")> _
Public Interface IUltimoValorUsado
    ''' <summary>
    ''' Both values are plain Strings with no type or format check declared here.
    ''' </summary>
    Property CalculadoraFechas_ListaFormato() As String
    Property PedirFecha_ListaFormato() As String
End Interface

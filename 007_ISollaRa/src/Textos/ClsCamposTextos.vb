Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Interfaz de Campos de constantes de la escritura
''' </summary>
<Guid("58B932A4-F5A5-4DBD-9E6B-7B3AC895E8AC")>
Public Interface ClsCamposTextos

    ''' <summary>
    ''' This is the only writable member among the field-set interfaces shown. Every other member is
    ''' read-only.
    ''' </summary>
    Property GuardarCambiosInmediatamente() As Boolean

    ''' <summary>
    ''' Campos almacenados en la lista
    ''' </summary>
    Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

    ''' <summary>
    ''' Campos almacenados en la lista
    ''' </summary>
    ReadOnly Property CampoPorId(ByVal id As Int16) As ClsCampoTextos

    ''' <summary>
    ''' The count is an Integer while CampoPorId takes an Int16. Ids above 32767 cannot be requested
    ''' even when this count is larger, e.g. 40000.
    ''' </summary>
    ReadOnly Property NumeroCampos() As Integer

    ReadOnly Property ConstanteAsociada() As String

    Function GetEnumerator() As System.Collections.IEnumerator

End Interface

End Namespace

Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para acceder a las propiedades de cada campo de textos
''' </summary>
<Guid("42C49678-0A0C-4DD5-863A-64A6FD9F9B8C")> _
Public Interface ICampoTextos
    ''' <summary>
    ''' Read-only, so a field reports the collection that holds it but cannot be moved to another
    ''' one through this interface.
    ''' </summary>
    ReadOnly Property Parent() As ICamposTextos
    Property Id() As Integer
    Property Nombre() As String
    Property Descripcion() As String
    Property Valor() As String
    Property FormatoDefecto() As String
    Property Aspecto() As String
    ''' <summary>
    ''' Visible is a String, not a Boolean, so callers compare its text.
    ''' </summary>
    Property Visible() As String
    Property TipoDefecto() As String
    Property CorrespondenciaAccessWord() As String
    Property CorrespondenciaAccessWeb() As String
End Interface
End Namespace

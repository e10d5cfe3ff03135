
' Declares the COM-visible interface for one text field: its parent collection, numeric Id, name,
' value and display attributes.
Namespace Textos

<System.Runtime.InteropServices.Guid("6898A0BF-1424-4B1A-989B-C8D9AD711883")> _
Public Interface ClsCampoTextos


    ''' <summary>
    ''' Parent is read-only, so a field cannot be moved to another collection through this
    ''' interface.
    ''' </summary>
    ReadOnly Property Parent() As ClsCamposTextos
    Property Id() As Integer

    Property Nombre() As String

    Property Descripcion() As String
    Property Valor() As String

    Property FormatoDefecto() As String
    Property Aspecto() As String
    Property Visible() As String
    Property TipoDefecto() As String
    Property CorrespondenciaAccessWord() As String
    Property CorrespondenciaAccessWeb() As String


End Interface


End Namespace

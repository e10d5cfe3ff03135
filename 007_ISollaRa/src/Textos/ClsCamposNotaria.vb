Namespace Textos

<System.Runtime.InteropServices.Guid("F5548F35-30E6-43C2-B9AB-0FB22EB4F277")> _
Public Interface ClsCamposNotaria

    ''' <summary>
    ''' Fields can be reached by name through this default property, by Short id, or by the typed
    ''' properties below.
    ''' </summary>
    Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos

    ''' <summary>
    ''' The Short id caps lookup at 32767.
    ''' </summary>
    ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos

    ReadOnly Property NumeroCampos() As Integer

    ReadOnly Property ConstanteAsociada() As String


    ReadOnly Property NombreNotario() As ClsCampoTextos
    ReadOnly Property Colegio() As ClsCampoTextos
    ReadOnly Property Ciudad() As ClsCampoTextos
    ReadOnly Property SexoNotario() As ClsCampoTextos
    ReadOnly Property Signado() As ClsCampoTextos
    ReadOnly Property Direccion() As ClsCampoTextos
    ReadOnly Property Telefono() As ClsCampoTextos
    ReadOnly Property Fax() As ClsCampoTextos
    ReadOnly Property CodigoPostal() As ClsCampoTextos
    ReadOnly Property Provincia() As ClsCampoTextos



End Interface

End Namespace

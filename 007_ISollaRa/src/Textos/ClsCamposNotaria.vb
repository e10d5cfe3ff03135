Namespace Textos

''' <summary>
''' This is a fixed COM identifier for the notary field set. Changing it would detach existing COM
''' clients.
''' </summary>
<System.Runtime.InteropServices.Guid("F5548F35-30E6-43C2-B9AB-0FB22EB4F277")> _
Public Interface ClsCamposNotaria
    Inherits ClsCamposTextos

    ''' <summary>
    ''' These members are not alphabetical, so their declared order is the slot order COM clients
    ''' use.
    ''' </summary>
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

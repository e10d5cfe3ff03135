
Namespace Textos

''' <summary>
''' The Guid attribute fixes this interface's COM identifier. COM clients find the interface by this
''' value, so it must stay unchanged and must not be reused on another interface.
''' </summary>
<System.Runtime.InteropServices.Guid("3AA755F1-7935-4186-9477-8F5EF14575B7")> _
Public Interface ClsCamposCompVent
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Most fields come in _Codigo/_Descripcion pairs. Keep new fields paired the same way.
    ''' </summary>
    ReadOnly Property Adquisicion_Codigo() As ClsCampoTextos

    ReadOnly Property Adquisicion_Descripcion() As ClsCampoTextos

    ReadOnly Property Gastos_Codigo() As ClsCampoTextos

    ReadOnly Property Gastos_Descripcion() As ClsCampoTextos

    ReadOnly Property Posesion_Codigo() As ClsCampoTextos

    ReadOnly Property Posesion_Descripcion() As ClsCampoTextos


    ''' <summary>
    ''' The pairs below follow the same order as the three above, code before description. Inserting
    ''' a member here would shift every later COM slot.
    ''' </summary>
    ReadOnly Property PrecioFormaPago_Codigo() As ClsCampoTextos

    ReadOnly Property PrecioFormaPago_Descripcion() As ClsCampoTextos

    ReadOnly Property PrecioMedioMercado_Codigo() As ClsCampoTextos

    ReadOnly Property PrecioMedioMercado_Descripcion() As ClsCampoTextos

    ReadOnly Property Responsabilidad_Codigo() As ClsCampoTextos

    ReadOnly Property Responsabilidad_Descripcion() As ClsCampoTextos

End Interface

End Namespace

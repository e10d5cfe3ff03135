
' Declares the COM-visible collection of fields for this area, extending ClsCamposTextos with
' named accessors.
Namespace Textos

<System.Runtime.InteropServices.Guid("F8A98757-682C-4CC3-BAFF-46C7D63A8C67")> _
Public Interface ClsCamposLegitimaciones
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Each accessor is read-only and returns a whole ClsCampoTextos, so callers change a field
    ''' through that object's own setters, such as Valor.
    ''' </summary>
    ReadOnly Property DNIRepresentado1() As ClsCampoTextos

    ReadOnly Property FechaTestimonio() As ClsCampoTextos

    ReadOnly Property NombreRespesentado1() As ClsCampoTextos

    ReadOnly Property NumeroTestimonio() As ClsCampoTextos

    ReadOnly Property Objeto() As ClsCampoTextos

    ReadOnly Property Parte1() As ClsCampoTextos

    ReadOnly Property TipoTestimonioFirmas1() As ClsCampoTextos

    ReadOnly Property TipoTestimonioFirmasIguales() As ClsCampoTextos
    ReadOnly Property TipoTestimonioFirmasPlural1() As ClsCampoTextos
    ReadOnly Property TipoTestimonioFirmasSingular1() As ClsCampoTextos

End Interface

End Namespace

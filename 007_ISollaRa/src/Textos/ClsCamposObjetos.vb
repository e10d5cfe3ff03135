
Namespace Textos

''' <summary>
''' This is a fixed COM identifier for the object field set. It must stay distinct from the other
''' Textos interfaces' values.
''' </summary>
<System.Runtime.InteropServices.Guid("C2BA3743-5CBF-4623-BDF8-712BC4120610")> _
Public Interface ClsCamposObjetos
    Inherits ClsCamposTextos

    ''' <summary>
    ''' Short names such as Aj, C50, Os and Tp are COM member names, so keep them as they are.
    ''' </summary>
    ReadOnly Property Aj() As ClsCampoTextos

    ''' <summary>
    ''' Up to ValorCatastral the declarations run alphabetically, and the short names are placed by
    ''' spelling among the long ones; for example, C50 sorts before Calle.
    ''' </summary>
    ReadOnly Property Barrio() As ClsCampoTextos

    ReadOnly Property C50() As ClsCampoTextos

    ReadOnly Property Calle() As ClsCampoTextos

    ''' <summary>
    ''' Ciudad, CodigoPostal and Provincia share their names with ClsCamposNotaria members. A class
    ''' implementing both interfaces must map each one through a separate Implements clause.
    ''' </summary>
    ReadOnly Property Ciudad() As ClsCampoTextos

    ReadOnly Property Clave() As ClsCampoTextos

    ReadOnly Property CodigoExencion() As ClsCampoTextos

    ReadOnly Property CodigoFiscalidad() As ClsCampoTextos

    ReadOnly Property CodigoObjeto() As ClsCampoTextos

    ReadOnly Property CodigoPostal() As ClsCampoTextos

    ''' <summary>
    ''' CodTipoInformacionCatastral and TipoInformacionCatastral are two separate members, one near
    ''' the Codigo entries and one near the end. An implementer must supply both.
    ''' </summary>
    ReadOnly Property CodTipoInformacionCatastral() As ClsCampoTextos

    ReadOnly Property Descripcion() As ClsCampoTextos

    ReadOnly Property DescripcionObjetosFiscalidad() As ClsCampoTextos

    ''' <summary>
    ''' ExencionDescripcion reverses the word order of CodigoExencion, so the two do not sit
    ''' together in the alphabetical list.
    ''' </summary>
    ReadOnly Property ExencionDescripcion() As ClsCampoTextos

    ReadOnly Property FincaRegistral() As ClsCampoTextos

    ReadOnly Property FolioInscripcion() As ClsCampoTextos

    ReadOnly Property InformacionRegistral() As ClsCampoTextos

    ReadOnly Property Inscripcion() As ClsCampoTextos

    ReadOnly Property Iva() As ClsCampoTextos

    ReadOnly Property Libro() As ClsCampoTextos

    ReadOnly Property NombreObjeto() As ClsCampoTextos

    ReadOnly Property NumeroFijo() As ClsCampoTextos

    ReadOnly Property NumeroFinca() As ClsCampoTextos

    ReadOnly Property Os() As ClsCampoTextos

    ReadOnly Property Plusvalia() As ClsCampoTextos

    ReadOnly Property Precio() As ClsCampoTextos

    ReadOnly Property PrecioSumaObjetosFiscalidad() As ClsCampoTextos

    ReadOnly Property PresentacionFax() As ClsCampoTextos

    ReadOnly Property Provincia() As ClsCampoTextos

    ''' <summary>
    ''' ReferenciaCatastral is a different member from ReferenciaCatastralNumero at the end. Both
    ''' must be implemented, and neither stands in for the other.
    ''' </summary>
    ReadOnly Property ReferenciaCatastral() As ClsCampoTextos

    ReadOnly Property RegimenEspecial() As ClsCampoTextos

    ReadOnly Property Registro() As ClsCampoTextos

    ReadOnly Property Seccion() As ClsCampoTextos

    ReadOnly Property Superficie() As ClsCampoTextos

    ReadOnly Property TelefonoRegistro() As ClsCampoTextos

    ReadOnly Property TipoInformacionCatastral() As ClsCampoTextos

    ReadOnly Property Tomo() As ClsCampoTextos

    ReadOnly Property Tp() As ClsCampoTextos

    ReadOnly Property ValorCatastral() As ClsCampoTextos

    ''' <summary>
    ''' This member comes after the alphabetical list, which leaves earlier members' COM slots
    ''' unchanged.
    ''' </summary>
    ReadOnly Property ReferenciaCatastralNumero() As ClsCampoTextos

End Interface
End Namespace

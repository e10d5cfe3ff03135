
' Declares the COM-visible collection of operation fields, extending ClsCamposTextos with
' read-only accessors for counts, coefficients, concept codes, payment and VAT data, and notes.
Namespace Textos

<System.Runtime.InteropServices.Guid("A307D10A-5E4A-4217-9BE9-9F87CD9C6F81")> _
Public Interface ClsCamposOperaciones
    Inherits ClsCamposTextos

    ReadOnly Property Autorizadas() As ClsCampoTextos

    ReadOnly Property Base() As ClsCampoTextos

    ReadOnly Property BaseMutualista() As ClsCampoTextos

    ReadOnly Property Cedulas() As ClsCampoTextos

    ReadOnly Property CodigoCategoria() As ClsCampoTextos

    ''' <summary>
    ''' CodigoCategoriaCodigoConcepto is a field of its own next to CodigoCategoria and
    ''' CodigoConcepto, and the interface does not combine the two.
    ''' </summary>
    ReadOnly Property CodigoCategoriaCodigoConcepto() As ClsCampoTextos

    ReadOnly Property CodigoConcepto() As ClsCampoTextos

    ''' <summary>
    ''' Coefficients are split by use: Coefic, Coefi_copi, Coefi_copi_Simple and Coefi_folio each
    ''' return a separate field object.
    ''' </summary>
    ReadOnly Property Coefi_copi() As ClsCampoTextos

    ReadOnly Property Coefi_copi_Simple() As ClsCampoTextos

    ReadOnly Property Coefi_folio() As ClsCampoTextos

    ReadOnly Property Coefic() As ClsCampoTextos

    ReadOnly Property Diligencias() As ClsCampoTextos

    ReadOnly Property Fijo() As ClsCampoTextos

    ReadOnly Property Folios_Descontar() As ClsCampoTextos

    ReadOnly Property FormaDePago() As ClsCampoTextos

    ReadOnly Property Grupo() As ClsCampoTextos

    ReadOnly Property Instrument() As ClsCampoTextos

    ReadOnly Property NombreConcepto() As ClsCampoTextos

    ReadOnly Property NombreEscritura() As ClsCampoTextos

    ReadOnly Property Notas() As ClsCampoTextos

    ''' <summary>
    ''' Counts such as NumeroInmuebles and NumeroObjetos are exposed as ClsCampoTextos, whose Valor
    ''' is a String, so callers must parse them before doing arithmetic.
    ''' </summary>
    ReadOnly Property NumeroInmuebles() As ClsCampoTextos

    ReadOnly Property NumeroObjetos() As ClsCampoTextos

    ReadOnly Property NumM038() As ClsCampoTextos

    ReadOnly Property Parte() As ClsCampoTextos

    ReadOnly Property RutaModelos() As ClsCampoTextos

    ReadOnly Property Simples() As ClsCampoTextos

    ReadOnly Property Testimonios() As ClsCampoTextos

    ReadOnly Property Tipo_Iva() As ClsCampoTextos

    ReadOnly Property TipoM038() As ClsCampoTextos

    ReadOnly Property TipoMutualidad() As ClsCampoTextos

    ReadOnly Property Tramitente() As ClsCampoTextos

End Interface
End Namespace

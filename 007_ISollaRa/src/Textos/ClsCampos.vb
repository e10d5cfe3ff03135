' Declares the COM-visible root that groups the field collections by area, each exposed as a
' read-only property, plus a lookup by type name.
Namespace Textos

<System.Runtime.InteropServices.Guid("2997758B-0AAE-4AAF-A6B3-C28399ECE915")> _
Public Interface ClsCampos
    ReadOnly Property Compraventas() As ClsCamposCompVent
    ReadOnly Property Decher() As ClsCamposDecHer
    ReadOnly Property Escrituras() As ClsCamposEscrituras
    ReadOnly Property Legitimaciones() As ClsCamposLegitimaciones
    ReadOnly Property M198() As ClsCamposM198
    ReadOnly Property Notaria() As ClsCamposNotaria
    ReadOnly Property Objetos() As ClsCamposObjetos
    ReadOnly Property Operaciones() As ClsCamposOperaciones
    ReadOnly Property Otorgantes() As ClsCamposOtorgantes
    ReadOnly Property Prestamo() As ClsCamposPrestamo
    ReadOnly Property Representantes() As ClsCamposRepresentantes
    ReadOnly Property Sociedades() As ClsCamposSociedades
    ReadOnly Property Testamentos() As ClsCamposTestamentos
    ReadOnly Property Constantes() As ClsConstantesCampos

    ''' <summary>
    ''' Returns the collection typed as the base ClsCamposTextos, so a caller that needs the
    ''' specific members of, say, ClsCamposM198 must cast the result.
    ''' </summary>
    Function DevolverObjetoCampos(strTipoCampo As String) As ClsCamposTextos
End Interface


End Namespace

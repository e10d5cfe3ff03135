Public Enum TipoDocImpExp 'antes nTipo_Doc,  cTipo_doc, importar exportar
    ''' <summary>
    ''' None is 0, the default value of this enum.
    ''' </summary>
    None
    Escritura
    Expediente
    Poliza
End Enum

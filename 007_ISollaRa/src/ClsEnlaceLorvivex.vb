''' <summary>
''' Declares, under a fixed COM Guid, the root contract. It has read-only identity strings and two
''' settable strings. Its read-only accessors each return one of the sub-contracts declared in this
''' library, plus a Textos.ClsCampos. Callers reach the folder, file, connection and other
''' interfaces through the properties of this one.
''' </summary>
<System.Runtime.InteropServices.Guid("B83262E8-04AE-4B62-BF8A-F0D1B5483A23")> _
Public Interface ClsEnlaceLorvivex

    ReadOnly Property AssemblyName() As String
    ReadOnly Property Nombre() As String
    ReadOnly Property Version() As String
    ReadOnly Property Path() As String
    Property DirectorioRaizConf() As String
    Property TituloVentana() As String
    ReadOnly Property Carpetas() As ClsCarpetas
    ReadOnly Property Archivos() As ClsArchivos
    ReadOnly Property Otros() As ClsOtros
    ReadOnly Property Notarios() As ClsNotarios
    ReadOnly Property Notaria() As ClsNotaria
    ReadOnly Property Impresoras() As ClsImpresoras
    ReadOnly Property Campos() As Textos.ClsCampos
    ReadOnly Property ImpExp() As ClsImpExp
    ReadOnly Property Verificaciones() As ClsVerificaciones
    ReadOnly Property ActiveX() As ClsActiveX
    ReadOnly Property OVC() As ClsOVC
    ReadOnly Property CV() As ClsCV
    ReadOnly Property ConInfo() As ClsConInfo
    ReadOnly Property IndiceUnico() As ClsIndiceUnico
    ReadOnly Property Imagenes() As ClsImagenes
    ReadOnly Property ContadoresImpresion() As ClsContadoresImpresion

End Interface

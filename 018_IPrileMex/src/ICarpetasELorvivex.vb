' Declares the folder catalogue behind IEnlaceLorvivex.Carpetas. It holds a long set of String
' path properties and three nested groups (Instalar, Parrafos, Modelos). It also offers a name
' indexer, array and list views, two verification methods and two methods that set the root paths.
' Every named path property carries an IImportanciaCarpeta attribute with one of three levels:
' GenerarError, GenerarAviso or Ignorar. That level is metadata on the member, so any code that
' acts on it has to read it by reflection. VerificarCarpetasNoIU returns three arrays whose names
' line up with those three levels.
Imports System.Runtime.InteropServices

''' <summary>
''' The Guid fixes this interface's COM identity, so changing it breaks any COM client built against
''' the old identifier.
''' </summary>
<Guid("DB07F27E-D477-4615-8CEA-7474401B0F9E")> _
Public Interface ICarpetasELorvivex
    ''' <summary>
    ''' The properties that return sub-objects carry no importance tag; tags sit only on the named
    ''' String path properties.
    ''' </summary>
    ReadOnly Property DocUni() As ICarpetasDocUni
    ReadOnly Property Parrafos() As ICarpetasParrafos
    ReadOnly Property Modelos() As ICarpetasModelos
    ReadOnly Property AdministradorDirectorios() As IAdministradorDirectorios
    ReadOnly Property Instalar() As ICarpetasInstalar
    ''' <summary>
    ''' Through this interface both roots are read-only and can change only through
    ''' AsignarRutaRaizServidor and AsignarRutaRaizPuesto.
    ''' </summary>
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property RaizServidor() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property RaizPuesto() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property Datos() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property Fax() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    ReadOnly Property Peticiones() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    ReadOnly Property Remisiones() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property Protocolos() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property Windows() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property Gestion() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property DocumentosPreparacion() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Property Procuradores() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Property Bancos() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Property Sociedades() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Property Apoderados() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Property DocumentosComun() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property Trabajo() As String
    ''' <summary>
    ''' InisWeb is one of the few members tagged Ignorar; ComunicacionesBlanqueo, Seguridad,
    ''' Instalar.DescargaLocal and Modelos.Polizas are the others.
    ''' </summary>
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Property InisWeb() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Property Estatutos() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property CopiasAutorizadas() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    Property Ayuda() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    ReadOnly Property M600() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    ReadOnly Property ComunicacionesBlanqueo() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property RaizCopiaSeguridad() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property ArchivosAdicionales() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    ReadOnly Property Log() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property Textos() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
    ReadOnly Property OVC() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    ReadOnly Property CopiaSeguridad() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    ReadOnly Property Seguridad() As String
    <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Property TextosInicioWord() As String

    ''' <summary>
    ''' Being the Default member, it lets callers write carpetas(nombre) for both reading and
    ''' writing a folder by its String name.
    ''' </summary>
    Default Property Carpeta(ByVal strNombre As String) As String

    ReadOnly Property Carpetas_ComoArray() As String()

    ''' <summary>
    ''' The semicolon default of an Optional parameter is compiled into each .NET call site, so a
    ''' change here only reaches callers once they are rebuilt.
    ''' </summary>
    ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String

    ''' <summary>
    ''' The three arrays are ByRef, so the callee can replace them, and callers must pass array
    ''' variables to see what comes back.
    ''' </summary>
    Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
    ''' <summary>
    ''' This overload hands back only the Boolean and no per-level arrays.
    ''' </summary>
    Function VerificarCarpetas() As Boolean
    ''' <summary>
    ''' Returns a Boolean instead of raising, so callers have to check the result to know whether
    ''' the root was taken.
    ''' </summary>
    Function AsignarRutaRaizServidor(ByVal strPathRaizServidor As String) As Boolean
    Function AsignarRutaRaizPuesto(ByVal strPathRaizPuesto As String) As Boolean

    ''' <summary>
    ''' Nested interfaces carry their own Guid and are reached by COM and .NET as
    ''' ICarpetasELorvivex.ICarpetasInstalar; every member here is read-only.
    ''' </summary>
    <Guid("9D0805E2-C9EA-40F2-BB23-AE1F4AFADAA3")> _
    Interface ICarpetasInstalar
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        ReadOnly Property Raiz() As String

        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        ReadOnly Property CV() As String

        ''' <summary>
        ''' DescargaLocal is the only member of this group tagged Ignorar; the rest are
        ''' GenerarError.
        ''' </summary>
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
        ReadOnly Property DescargaLocal() As String

        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        ReadOnly Property Gestion() As String

        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        ReadOnly Property Textos() As String

        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        ReadOnly Property TextosInicio() As String

        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        ReadOnly Property Inis() As String

    End Interface


    ''' <summary>
    ''' Raiz is the only settable member here and the only one tagged GenerarError; every subfolder
    ''' is read-only and tagged GenerarAviso.
    ''' </summary>
    <Guid("85CA4DDB-5159-4554-BFAB-67232D2DE9CB")> _
    Interface ICarpetasParrafos
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        Property Raiz() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property AdvertenciasEspeciales() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Campos() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Compraventas() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Fincas() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Fiscalidad() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Inmuebles() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Respuestas() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Partes() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Sociedades() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property Titularidad() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso)> _
        ReadOnly Property EncabezamientosyCierres() As String
    End Interface

    ''' <summary>
    ''' Both members are settable, but Raiz is tagged GenerarError while Polizas is tagged Ignorar.
    ''' </summary>
    <Guid("2878B95B-BABC-4F4D-9D82-B60A44248B04")> _
    Interface ICarpetasModelos
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
        Property Raiz() As String
        <IImportanciaCarpeta(IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
        Property Polizas() As String

    End Interface
End Interface

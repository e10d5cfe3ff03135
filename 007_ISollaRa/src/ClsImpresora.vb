' Declares the COM-visible interface for one printer profile: a read-only identifier and a set of
' read-write print settings.
Imports System.Runtime.InteropServices
<System.Runtime.InteropServices.Guid("7BD7D9D4-A418-4E77-8EC2-E7AF507E071F")> _
Public Interface ClsImpresora

    ''' <summary>
    ''' Identificador is the only member without a setter.
    ''' </summary>
    ReadOnly Property Identificador() As String

    ''' <summary>
    ''' Every setting, including the three-way Duplex choice, is typed String, so callers compare
    ''' text rather than Booleans or numbers.
    ''' </summary>
    Property Contador() As String
    Property Nombre() As String

    Property Bandeja() As String
    Property Ascendente() As String
    Property Orden() As String
    Property Sello() As String   ' Preguntar

    Property Duplex() As String  ' Sí/No/Preguntar

    Property Guionar() As String


    Property NombreDoc() As String
    Property NombreOficial() As String


    Property SelloCopiaSimple() As String
    Property SelloDocumento() As String
    Property FolioRegistro() As String
    Property SelloNotaria() As String
    Property SimpleComprimido() As String
    Property SaltoPaginasImpares() As String
    Property MantenerArancel() As String
    Property FirmaDebajoSello() As String
    Property VerNormalFinCopia() As String
    Property PreguntarFolioRegistro() As String
    Property ImprimirIndubitada() As String

End Interface

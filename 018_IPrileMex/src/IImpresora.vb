' Declares one printer's settings. Identificador is fixed, while every other setting is
' read-write. All are typed String, even yes/no ones such as Duplex or Ascendente, so converting
' them is up to callers.
Imports System.Runtime.InteropServices

<Guid("30E5D440-E0DE-4F90-9D62-84135C216AF2")> _
Public Interface IImpresora
    ''' <summary>
    ''' Identificador has no setter, so a printer's identity cannot be changed through this
    ''' interface.
    ''' </summary>
    ReadOnly Property Identificador() As String
    Property Contador() As String
    Property Nombre() As String
    Property Bandeja() As String
    Property Ascendente() As String
    Property Orden() As String
    Property Sello() As String
    Property Duplex() As String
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

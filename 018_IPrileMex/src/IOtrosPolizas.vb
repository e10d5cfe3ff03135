' Declares the COM-visible contract for the policy-side settings: seals, printing, page breaks,
' the OCR area and printer/tray choices. Every member is a read/write String, so even switches
' such as Foliar or SaltoPaginasImpares travel as text and callers must convert them. Printer,
' tray, driver and port exist both as fixed properties for the Test and TestSimple variants and as
' name-keyed lookups.
Imports System.Runtime.InteropServices
''' <summary>
''' Interface para organizar la tabla de Otros valores de configuración para Pólizas.
'''</summary>

<Guid("5F322456-29BE-49a1-9F21-939D94976E9F")> _
Public Interface IOtrosPolizas

    Property Notarios() As String


#Region "Sello"
    Property SelloDocumento() As String
    Property SelloCopiaSimple() As String
    Property SelloGrande() As String
    Property SelloNotarioPie() As String
#End Region

    Property LimpiarCaras() As String

    Property DescontarUnFolio() As String
    Property SelloTrasladoSimplePos() As String
    Property RecortarMargenes() As String
    Property OrdenFoliosPolizas() As String

    Property BorrarNota() As String
    Property HojaNota() As String
    Property SaltoPaginasImpares() As String
    Property SaltoPaginasImparesTest() As String
    Property SaltoPaginasImparesSimple() As String

    Property ImprimirTestimonios() As String
    Property ImprimirIndubitada() As String
    Property HuecoAsiento() As String
    Property HuecoFecha() As String
    Property TipoIndubitacionRicoh() As String
    Property TipoIndubitacionLote() As String
    Property SolucionarPredeterminada() As String
    Property DesglosarA3() As String

    Property SelloNotario() As String
    Property SelloNotaria() As String
    Property SelloNotarioSimple() As String
    Property SelloNotariaSimple() As String

    Property Syncro() As String

    Property ImagingPro() As String
    Property UltimaPestaña() As String
    Property VersionWord() As String
    Property VerNormalFinCopia() As String

    Property Foliar() As String
    Property NoAumentarExpediente() As String
    ''' <summary>
    ''' Each printer has a matching tray property (Impresora/Bandeja,
    ''' ImpresoraTestSimple/BandejaTestSimple, ImpresoraTest/BandejaTest), and by this contract
    ''' setting one does not set the other.
    ''' </summary>
    Property Impresora() As String
    Property Bandeja() As String
    Property ImpresoraTestSimple() As String
    Property BandejaTestSimple() As String
    Property ImpresoraTest() As String
    Property BandejaTest() As String
    Property DriverTest() As String
    Property PortTest() As String


#Region "Accesos por nombre. Pendiente de obsolenescencia en Polizas; vigente en configuración de escrituras."
    ''' <summary>
    ''' As the Default member it is reached with indexing syntax, so otros("Test") calls the same
    ''' member as otros.ImpresoraPorNombre("Test").
    ''' </summary>
    Default Property ImpresoraPorNombre(ByVal strNombre As String) As String
    Property BandejaPorNombre(ByVal strNombre As String) As String
    Property DriverPorNombre(ByVal strNombre As String) As String
    Property PortPorNombre(ByVal strNombre As String) As String
#End Region

    Property LimpiarCarasImaging() As String
    Property ProgramaTextos() As String

#Region "OCR"
    ''' <summary>
    ''' The four OCR values give the left edge, width, top and height of the OCR area as four
    ''' independent strings.
    ''' </summary>
    Property OCR_Izqda() As String
    Property OCR_Ancho() As String
    Property OCR_Arriba() As String
    Property OCR_Alto() As String
#End Region

    Property SelloEncabezado() As String
    Property SelloEnFirma() As String

End Interface

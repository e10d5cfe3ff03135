''' <summary>
''' Office-wide settings for printing and stamping policies. Most are in section Poliza of the
''' Notarnet ini. LimpiarCarasImaging, ProgramaTextos and the OCR_ values are in the DocUni ini, and
''' Notarios, SelloEncabezado and SelloEnFirma go through Notarnet.Otros. All values are text, and a
''' missing entry reads as "".
''' </summary>
Public Class ClsOtrosPolizas
    ''' <summary>
    ''' The class keeps only this reference and no copy of any setting. Every property below reads
    ''' and writes through it, choosing the Notarnet or DocUni file, so instances built on the same
    ''' ClsInisNotarnet share whatever those objects hold.
    ''' </summary>
    Private _inis As ClsInisNotarnet

    ''' <summary>
    ''' Friend limits construction to this assembly. The argument is stored without a check, so
    ''' passing Nothing does not fail here; it surfaces later as a NullReferenceException on the
    ''' first property access.
    ''' </summary>
    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        Me._inis = inisNotarnet
    End Sub

    Public Property DescontarUnFolio() As String
        Get
            ' The getter calls ReadEntry on every access, so nothing is cached and each read
            ' returns what ReadEntry finds at that moment. The third argument, "", is the
            ' fallback, so a caller testing this flag must treat "" as not set. No conversion to a
            ' number or Boolean happens in this class.
            Return _inis.Notarnet.ReadEntry("Poliza", "DescontarUnFolio", "")
        End Get
        Set(ByVal value As String)
            ' Each assignment makes one immediate WriteEntry call, with no batching and no
            ' validation. Any text, including "", is passed on exactly as given, and the same
            ' holds for every Poliza setter below.
            Me._inis.Notarnet.WriteEntry("Poliza", "DescontarUnFolio", value)
        End Set
    End Property

    ''' <summary>
    ''' This is independent of LimpiarCarasImaging, which uses the same key name in section Imaging
    ''' of the DocUni ini.
    ''' </summary>
    Public Property LimpiarCaras() As String
        Get
            ' Section and key are literal strings. Renaming the key would leave values already
            ' saved under "LimpiarCaras" unread, and the same is true of every key in this class.
            Return _inis.Notarnet.ReadEntry("Poliza", "LimpiarCaras", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "LimpiarCaras", value)
        End Set
    End Property

    Public Property Notarios() As String
        Get
            ' Stored as text. Any numeric check is left to whoever reads the value.
            Return _inis.Notarnet.Otros.NOTARIOS
        End Get
        Set(ByVal value As String)
            ' Unlike the Poliza setters, this one does not call WriteEntry. The value is handed to
            ' the Otros object, so how and when it is stored is decided there.
            Me._inis.Notarnet.Otros.NOTARIOS = value
        End Set
    End Property

    Public Property SelloCopiaSimple() As String
        Get
            ' SelloCopiaSimple, SelloNotariaSimple and SelloNotarioSimple each use a key of their
            ' own, so setting one never changes another or its non-Simple counterpart.
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloCopiaSimple", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloCopiaSimple", value)
        End Set
    End Property

    Public Property SelloDocumento() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloDocumento", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloDocumento", value)
        End Set
    End Property

    Public Property SelloTrasladoSimplePos() As String
        Get
            ' The value is stored as plain text. This class does not parse it or check its format,
            ' so any structure it has must be handled by whoever reads it.
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloTrasladoSimplePos", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloTrasladoSimplePos", value)
        End Set
    End Property

    Public Property OrdenFoliosPolizas() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "OrdenFoliosPolizas", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "OrdenFoliosPolizas", value)
        End Set
    End Property

    Public Property RecortarMargenes() As String
        Get
            ' Every Poliza getter in this class follows the same pattern: one ReadEntry with the
            ' property name as the key and "" as the fallback. Only the key differs between them.
            Return _inis.Notarnet.ReadEntry("Poliza", "RecortarMargenes", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "RecortarMargenes", value)
        End Set
    End Property

    Public Property SelloGrande() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloGrande", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloGrande", value)
        End Set
    End Property

    Public Property SelloNotarioPie() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloNotarioPie", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloNotarioPie", value)
        End Set
    End Property

    Public Property BorrarNota() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "BorrarNota", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "BorrarNota", value)
        End Set
    End Property

    Public Property HojaNota() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "HojaNota", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "HojaNota", value)
        End Set
    End Property

    Public Property Bandeja() As String
        Get
            ' Bandeja can also be reached as BandejaPorNombre("") or through the default indexer,
            ' Me(""), because both build the key "Bandeja".
            Return _inis.Notarnet.ReadEntry("Poliza", "Bandeja", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "Bandeja", value)
        End Set
    End Property

    Public Property BandejaTest() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "BandejaTest", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "BandejaTest", value)
        End Set
    End Property

    Public Property BandejaTestSimple() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "BandejaTestSimple", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "BandejaTestSimple", value)
        End Set
    End Property

    Public Property DesglosarA3() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "DesglosarA3", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "DesglosarA3", value)
        End Set
    End Property

    Public Property HuecoAsiento() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "HuecoAsiento", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "HuecoAsiento", value)
        End Set
    End Property

    Public Property HuecoFecha() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "HuecoFecha", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "HuecoFecha", value)
        End Set
    End Property

    Public Property ImagingPro() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "ImagingPro", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "ImagingPro", value)
        End Set
    End Property

    Public Property Impresora() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "Impresora", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "Impresora", value)
        End Set
    End Property

    Public Property ImpresoraTest() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "ImpresoraTest", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "ImpresoraTest", value)
        End Set
    End Property

    Public Property ImpresoraTestSimple() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "ImpresoraTestSimple", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "ImpresoraTestSimple", value)
        End Set
    End Property

    Public Property ImprimirTestimonios() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "ImprimirTestimonios", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "ImprimirTestimonios", value)
        End Set
    End Property

    Public Property ImprimirIndubitada() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "ImprimirIndubitada", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "ImprimirIndubitada", value)
        End Set
    End Property

    Public Property SaltoPaginasImpares() As String
        Get
            ' This group has three separate keys. The third uses the suffix "Simple" rather than
            ' "TestSimple", as the Bandeja and Impresora pairs do. There is also no PorNombre
            ' accessor for this group, so each entry must be named directly.
            Return _inis.Notarnet.ReadEntry("Poliza", "SaltoPaginasImpares", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SaltoPaginasImpares", value)
        End Set
    End Property

    Public Property SaltoPaginasImparesTest() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SaltoPaginasImparesTest", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SaltoPaginasImparesTest", value)
        End Set
    End Property

    Public Property SaltoPaginasImparesSimple() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SaltoPaginasImparesSimple", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SaltoPaginasImparesSimple", value)
        End Set
    End Property

    Public Property SelloNotaria() As String
        Get
            ' SelloNotaria and SelloNotario differ only in their last letter, but they are
            ' distinct keys. Writing one leaves the other as it was.
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloNotaria", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloNotaria", value)
        End Set
    End Property

    Public Property SelloNotariaSimple() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloNotariaSimple", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloNotariaSimple", value)
        End Set
    End Property

    Public Property SelloNotario() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloNotario", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloNotario", value)
        End Set
    End Property

    Public Property SelloNotarioSimple() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SelloNotarioSimple", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SelloNotarioSimple", value)
        End Set
    End Property

    Public Property SolucionarPredeterminada() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "SolucionarPredeterminada", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "SolucionarPredeterminada", value)
        End Set
    End Property

    Public Property Syncro() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "Syncro", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "Syncro", value)
        End Set
    End Property

    Public Property TipoIndubitacionLote() As String
        Get
            ' TipoIndubitacionLote and TipoIndubitacionRicoh are independent entries. Nothing here
            ' relates their values or restricts them to a fixed set of choices.
            Return _inis.Notarnet.ReadEntry("Poliza", "TipoIndubitacionLote", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "TipoIndubitacionLote", value)
        End Set
    End Property

    Public Property TipoIndubitacionRicoh() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "TipoIndubitacionRicoh", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "TipoIndubitacionRicoh", value)
        End Set
    End Property

    Public Property UltimaPestaña() As String
        Get
            ' The key contains ñ exactly as written. A spelling without it, such as
            ' "UltimaPestana", would read and write a different key.
            Return _inis.Notarnet.ReadEntry("Poliza", "UltimaPestaña", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "UltimaPestaña", value)
        End Set
    End Property

    Public Property VersionWord() As String
        Get
            ' The value is returned as raw text. Callers that compare it as a number must convert
            ' it themselves, and "" comes back when the entry is missing.
            Return _inis.Notarnet.ReadEntry("Poliza", "VersionWord", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "VersionWord", value)
        End Set
    End Property

    Public Property VerNormalFinCopia() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "VerNormalFinCopia", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "VerNormalFinCopia", value)
        End Set
    End Property

    Public Property Foliar() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "Foliar", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "Foliar", value)
        End Set
    End Property

    Public Property NoAumentarExpediente() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "NoAumentarExpediente", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "NoAumentarExpediente", value)
        End Set
    End Property

    Public Property DriverTest() As String
        Get
            ' DriverTest and PortTest can also be reached through DriverPorNombre("Test") and
            ' PortPorNombre("Test"), which build the same keys.
            Return _inis.Notarnet.ReadEntry("Poliza", "DriverTest", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "DriverTest", value)
        End Set
    End Property

    Public Property PortTest() As String
        Get
            Return _inis.Notarnet.ReadEntry("Poliza", "PortTest", "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "PortTest", value)
        End Set
    End Property

    ''' <summary>
    ''' Default indexer with key "Bandeja" &amp; strNombre. BandejaPorNombre("Test") reads the same
    ''' entry as BandejaTest, ("TestSimple") the same as BandejaTestSimple, and "" the same as
    ''' Bandeja, so a write through either path changes both.
    ''' </summary>
    Default Public Property BandejaPorNombre(ByVal strNombre As String) As String
        Get
            ' The key is built by plain concatenation with no separator, so "Test" gives
            ' "BandejaTest". In VB, & treats Nothing as "", so BandejaPorNombre(Nothing) reads the
            ' plain "Bandeja" entry. The case of strNombre passes through unchanged, so whether
            ' "test" matches "BandejaTest" depends on ReadEntry.
            Return Me._inis.Notarnet.ReadEntry("Poliza", "Bandeja" & strNombre, "")
        End Get
        Set(ByVal value As String)
            ' The setter builds the same key as the getter. An unlisted name such as "Extra"
            ' writes to key "BandejaExtra", which no named property exposes and which can only be
            ' read back through this indexer.
            Me._inis.Notarnet.WriteEntry("Poliza", "Bandeja" & strNombre, value)
        End Set
    End Property
    ''' <summary>
    ''' DriverPorNombre("Test") shares its entry with DriverTest.
    ''' </summary>
    Public Property DriverPorNombre(ByVal strNombre As String) As String
        Get
            ' DriverPorNombre("") uses the key "Driver". No named property in this class reads
            ' that key, because there is no plain Driver property.
            Return Me._inis.Notarnet.ReadEntry("Poliza", "Driver" & strNombre, "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "Driver" & strNombre, value)
        End Set
    End Property

    ''' <summary>
    ''' ImpresoraPorNombre("Test") and ImpresoraPorNombre("TestSimple") share entries with
    ''' ImpresoraTest and ImpresoraTestSimple, and "" matches Impresora.
    ''' </summary>
    Public Property ImpresoraPorNombre(ByVal strNombre As String) As String
        Get
            ' This is not the default property, so callers must write ImpresoraPorNombre("Test").
            ' Only BandejaPorNombre can be used in the short form obj("Test").
            Return Me._inis.Notarnet.ReadEntry("Poliza", "Impresora" & strNombre, "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "Impresora" & strNombre, value)
        End Set
    End Property

    ''' <summary>
    ''' PortPorNombre("Test") shares its entry with PortTest.
    ''' </summary>
    Public Property PortPorNombre(ByVal strNombre As String) As String
        Get
            ' PortPorNombre("") maps to the key "Port". Like "Driver", that key has no named
            ' counterpart in this class.
            Return Me._inis.Notarnet.ReadEntry("Poliza", "Port" & strNombre, "")
        End Get
        Set(ByVal value As String)
            Me._inis.Notarnet.WriteEntry("Poliza", "Port" & strNombre, value)
        End Set
    End Property

    Public Property LimpiarCarasImaging() As String
        Get
            ' This property and the five after it use the DocUni file rather than Notarnet, in
            ' sections Imaging, Programas and PolizasOCR. A matching key in Notarnet has no effect
            ' on them.
            Return Me._inis.DocUni.ReadEntry("Imaging", "LimpiarCaras", "")
        End Get
        Set(ByVal value As String)
            Me._inis.DocUni.WriteEntry("Imaging", "LimpiarCaras", value)
        End Set
    End Property

    Public Property ProgramaTextos() As String
        Get
            ' The key here is "Textos" in section Programas. Searching the ini for
            ' "ProgramaTextos" finds nothing, because the property name joins the section and key
            ' names.
            Return Me._inis.DocUni.ReadEntry("Programas", "Textos", "")
        End Get
        Set(ByVal value As String)
            Me._inis.DocUni.WriteEntry("Programas", "Textos", value)
        End Set
    End Property

    ''' <summary>
    ''' The four OCR_ values are stored as text in section PolizasOCR, with no range check here.
    ''' </summary>
    Public Property OCR_Alto() As String
        Get
            ' Alto, Ancho, Arriba and Izda are stored and read one at a time. Nothing in this
            ' class keeps them consistent with one another, so a caller updating all four makes
            ' four separate WriteEntry calls.
            Return Me._inis.DocUni.ReadEntry("PolizasOCR", "Alto", "")
        End Get
        Set(ByVal value As String)
            Me._inis.DocUni.WriteEntry("PolizasOCR", "Alto", value)
        End Set
    End Property

    Public Property OCR_Ancho() As String
        Get
            Return Me._inis.DocUni.ReadEntry("PolizasOCR", "Ancho", "")
        End Get
        Set(ByVal value As String)
            ' Like the other OCR_ values, Ancho comes back as "" when it is missing. A caller that
            ' converts it to a number must handle that empty case before converting.
            Me._inis.DocUni.WriteEntry("PolizasOCR", "Ancho", value)
        End Set
    End Property

    Public Property OCR_Arriba() As String
        Get
            Return Me._inis.DocUni.ReadEntry("PolizasOCR", "Arriba", "")
        End Get
        Set(ByVal value As String)
            ' Arriba shares section PolizasOCR with the other three OCR_ keys. A change to the
            ' section name here must also be made in the other six OCR_ calls.
            Me._inis.DocUni.WriteEntry("PolizasOCR", "Arriba", value)
        End Set
    End Property

    ''' <summary>
    ''' The key is "Izda", although the property name says Izqda. Keep the key as written so
    ''' existing values still load.
    ''' </summary>
    Public Property OCR_Izqda() As String
        Get
            Return Me._inis.DocUni.ReadEntry("PolizasOCR", "Izda", "")
        End Get
        Set(ByVal value As String)
            ' The setter must use the same "Izda" key as the getter. Changing only one of them
            ' would make written values invisible to later reads.
            Me._inis.DocUni.WriteEntry("PolizasOCR", "Izda", value)
        End Set
    End Property

    ''' <summary>
    ''' Like SelloEnFirma, this is held in Notarnet.Otros rather than in section Poliza.
    ''' </summary>
    Public Property SelloEncabezado() As String
        Get
            Return Me._inis.Notarnet.Otros.SelloEncabezado
        End Get
        Set(ByVal value As String)
            ' The assignment goes to the Otros property rather than to WriteEntry. Whether and
            ' when it is persisted depends on Otros.
            Me._inis.Notarnet.Otros.SelloEncabezado = value
        End Set
    End Property

    Public Property SelloEnFirma() As String
        Get
            Return Me._inis.Notarnet.Otros.SelloEnFirma
        End Get
        Set(ByVal value As String)
            ' As with SelloEncabezado and Notarios, both directions go through Otros. Any key
            ' named SelloEnFirma under section Poliza is therefore not what this property returns.
            Me._inis.Notarnet.Otros.SelloEnFirma = value
        End Set
    End Property
End Class

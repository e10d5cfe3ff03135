Option Strict On



Imports System
Imports PrileMex.ClsInisNotarnet
Imports IPrileMex

''' <summary>
''' Objeto getionador de los Ficheros de configuracion INI de la Gestion desde Lorvivex
''' </summary>
<Microsoft.VisualBasic.ComClass("b07a3f5b-bc43-4e08-a75b-758b22eeef66", "086505fc-7878-4ce8-903a-f257f4c2f046", _
   "4cc42232-e36b-4a99-afdd-c03567ca0aca")> _
Public Class ClsOtrosPolizas
  Implements IPrileMex.IOtrosPolizas


  ''' <summary>
  ''' Friend, so COM clients get it only through ClsPolizas.Otros. This class keeps no values of its
  ''' own. Every getter reads the INI and every setter writes it at once, so instances over the same
  ''' files see each other's changes.
  ''' </summary>
  Friend Sub New(ByVal inisLorvivex As ClsInisNotarnet)
    ' The reference is stored without any check. It is the only state an instance holds, so every
    ' property below works only through whatever this argument supplies.
    _inis = inisLorvivex
  End Sub

  ''' <summary>
  ''' Each property reaches the files through one of two members of this field, Notarnet or DocUni.
  ''' The member a property uses decides which INI file its value lives in, so switching it moves
  ''' the setting to another file.
  ''' </summary>
  Private _inis As ClsInisNotarnet

  ''' <summary>
  ''' Every plain property below maps to a key of the same name in section "Poliza" of the Lorvivex
  ''' INI. A missing key reads as "". Values are stored as raw text with no parsing or range check
  ''' here, so callers decide what each value means.
  ''' </summary>
  Property DescontarUnFolio() As String _
     Implements IPrileMex.IOtrosPolizas.DescontarUnFolio
    Get
      ' The default passed is "", so to a caller of this getter a key that was never written looks
      ' the same as one whose stored text is empty.
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "DescontarUnFolio", "")
    End Get
    Set(ByVal Value As String)
      ' The setter writes at once and does not compare with the current value, so assigning the
      ' same text again still calls WriteEntry.
      _inis.Notarnet.WriteEntry("Poliza", _
       "DescontarUnFolio", Value)
    End Set
  End Property

  ''' <summary>
  ''' Each plain property repeats its key as a literal in the getter and again in the setter. The
  ''' two copies must match exactly, or the setter writes a key the getter never reads back.
  ''' </summary>
  Property LimpiarCaras() As String _
     Implements IPrileMex.IOtrosPolizas.LimpiarCaras
    Get
      ' Under Option Strict On, this Return compiles only because ReadEntry's result already
      ' widens to String. No conversion of the stored text takes place here.
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "LimpiarCaras", "")
    End Get
    Set(ByVal Value As String)
      ' The Implements clause ties the property name to IOtrosPolizas, which COM clients see. The
      ' key string is tied instead to the existing INI files, so each of the two can only change
      ' together with what depends on it.
      _inis.Notarnet.WriteEntry("Poliza", _
       "LimpiarCaras", Value)
    End Set
  End Property

  ''' <summary>
  ''' Notarios, SelloEncabezado and SelloEnFirma go through the Otros accessor instead of a literal
  ''' key. Their section and key are decided there, not here.
  ''' </summary>
  Property Notarios() As String _
   Implements IPrileMex.IOtrosPolizas.Notarios
    Get
      ' Unlike its neighbours, this getter passes neither a key nor a default. What comes back for
      ' a missing entry is decided by the Otros member, not by this class.
      Return _inis.Notarnet.Otros.NOTARIOS
    End Get
    Set(ByVal Value As String)
      ' The write is delegated too, so where and how it is stored follows the Otros setter rather
      ' than WriteEntry with section "Poliza".
      _inis.Notarnet.Otros.NOTARIOS = Value
    End Set
  End Property

  ''' <summary>
  ''' SelloCopiaSimple is its own key. It shares no storage with SelloDocumento or any other Sello
  ''' entry, and each of them reads and writes only its own name.
  ''' </summary>
  Property SelloCopiaSimple() As String _
      Implements IPrileMex.IOtrosPolizas.SelloCopiaSimple
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloCopiaSimple", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloCopiaSimple", Value)
    End Set
  End Property

  Property SelloDocumento() As String _
      Implements IPrileMex.IOtrosPolizas.SelloDocumento
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloDocumento", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloDocumento", Value)
    End Set
  End Property

  ''' <summary>
  ''' Only the text a caller stores is kept. Nothing here checks that it describes a position or has
  ''' any particular format.
  ''' </summary>
  Property SelloTrasladoSimplePos() As String _
     Implements IOtrosPolizas.SelloTrasladoSimplePos
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloTrasladoSimplePos", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloTrasladoSimplePos", Value)
    End Set
  End Property
  ''' <summary>
  ''' Any ordering format in this value is the callers' convention. This class neither splits it nor
  ''' validates it.
  ''' </summary>
  Property OrdenFoliosPolizas() As String _
   Implements IOtrosPolizas.OrdenFoliosPolizas
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "OrdenFoliosPolizas", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "OrdenFoliosPolizas", Value)
    End Set
  End Property
  Property RecortarMargenes() As String _
    Implements IOtrosPolizas.RecortarMargenes
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "RecortarMargenes", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "RecortarMargenes", Value)
    End Set
  End Property
  Property SelloGrande() As String _
     Implements IOtrosPolizas.SelloGrande
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloGrande", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloGrande", Value)
    End Set
  End Property
  ''' <summary>
  ''' SelloNotarioPie is a key separate from SelloNotario and SelloNotarioSimple, and writing it
  ''' changes no other stamp entry.
  ''' </summary>
  Property SelloNotarioPie() As String _
      Implements IOtrosPolizas.SelloNotarioPie
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloNotarioPie", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloNotarioPie", Value)
    End Set
  End Property

  ''' <summary>
  ''' BorrarNota and HojaNota are independent keys, so setting one never clears or adjusts the
  ''' other.
  ''' </summary>
  Property BorrarNota() As String _
      Implements IOtrosPolizas.BorrarNota
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "BorrarNota", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "BorrarNota", Value)
    End Set
  End Property

  Property HojaNota() As String _
      Implements IOtrosPolizas.HojaNota
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "HojaNota", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "HojaNota", Value)
    End Set
  End Property

  ''' <summary>
  ''' Bandeja is the entry that BandejaPorNombre reaches with an empty or Nothing name, so a write
  ''' through either route is visible through the other.
  ''' </summary>
  Property Bandeja() As String _
     Implements IOtrosPolizas.Bandeja
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "Bandeja", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "Bandeja", Value)
    End Set
  End Property

  ''' <summary>
  ''' Bandeja, BandejaTest and BandejaTestSimple are independent keys. Setting one leaves the others
  ''' untouched.
  ''' </summary>
  Property BandejaTest() As String _
      Implements IOtrosPolizas.BandejaTest
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "BandejaTest", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "BandejaTest", Value)
    End Set
  End Property

  ''' <summary>
  ''' BandejaPorNombre("TestSimple") builds "BandejaTestSimple", which is exactly the key used here.
  ''' </summary>
  Property BandejaTestSimple() As String _
      Implements IOtrosPolizas.BandejaTestSimple
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "BandejaTestSimple", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "BandejaTestSimple", Value)
    End Set
  End Property

  Property DesglosarA3() As String _
      Implements IOtrosPolizas.DesglosarA3
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "DesglosarA3", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "DesglosarA3", Value)
    End Set
  End Property

  ''' <summary>
  ''' HuecoAsiento and HuecoFecha are two separate keys with no link between them in this class.
  ''' </summary>
  Property HuecoAsiento() As String _
     Implements IOtrosPolizas.HuecoAsiento
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "HuecoAsiento", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "HuecoAsiento", Value)
    End Set
  End Property

  Property HuecoFecha() As String _
      Implements IOtrosPolizas.HuecoFecha
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "HuecoFecha", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "HuecoFecha", Value)
    End Set
  End Property

  Property ImagingPro() As String _
     Implements IOtrosPolizas.ImagingPro
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "ImagingPro", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "ImagingPro", Value)
    End Set
  End Property

  ''' <summary>
  ''' Same split for Impresora, ImpresoraTest and ImpresoraTestSimple.
  ''' </summary>
  Property Impresora() As String _
      Implements IOtrosPolizas.Impresora
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "Impresora", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "Impresora", Value)
    End Set
  End Property

  ''' <summary>
  ''' ImpresoraPorNombre("Test") builds ImpresoraTest, the key read here, so both routes share one
  ''' stored value.
  ''' </summary>
  Property ImpresoraTest() As String _
     Implements IOtrosPolizas.ImpresoraTest
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "ImpresoraTest", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "ImpresoraTest", Value)
    End Set
  End Property

  Property ImpresoraTestSimple() As String _
     Implements IOtrosPolizas.ImpresoraTestSimple
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "ImpresoraTestSimple", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "ImpresoraTestSimple", Value)
    End Set
  End Property

  Property ImprimirTestimonios() As String _
      Implements IOtrosPolizas.ImprimirTestimonios
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "ImprimirTestimonios", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "ImprimirTestimonios", Value)
    End Set
  End Property

  Property ImprimirIndubitada() As String _
     Implements IOtrosPolizas.ImprimirIndubitada
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "ImprimirIndubitada", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "ImprimirIndubitada", Value)
    End Set
  End Property

  ''' <summary>
  ''' The normal, Test and Simple page-break settings are three separate keys.
  ''' </summary>
  Property SaltoPaginasImpares() As String _
      Implements IOtrosPolizas.SaltoPaginasImpares
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SaltoPaginasImpares", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SaltoPaginasImpares", Value)
    End Set
  End Property

  ''' <summary>
  ''' The Test and Simple forms add a suffix to SaltoPaginasImpares. No PorNombre accessor exists
  ''' for this family, so each of the three keys is reached only through its own property.
  ''' </summary>
  Property SaltoPaginasImparesTest() As String _
      Implements IOtrosPolizas.SaltoPaginasImparesTest
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SaltoPaginasImparesTest", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SaltoPaginasImparesTest", Value)
    End Set
  End Property

  Property SaltoPaginasImparesSimple() As String _
     Implements IOtrosPolizas.SaltoPaginasImparesSimple
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SaltoPaginasImparesSimple", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SaltoPaginasImparesSimple", Value)
    End Set
  End Property

  ''' <summary>
  ''' SelloNotaria and SelloNotario differ by one final letter and are distinct keys. Code copied
  ''' between them must keep that letter, or it reads and writes the wrong entry.
  ''' </summary>
  Property SelloNotaria() As String _
     Implements IOtrosPolizas.SelloNotaria
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloNotaria", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloNotaria", Value)
    End Set
  End Property

  ''' <summary>
  ''' Each Simple variant is a key of its own. The base value is never used as a fallback, because a
  ''' missing Simple key comes back as the "" default.
  ''' </summary>
  Property SelloNotariaSimple() As String _
     Implements IOtrosPolizas.SelloNotariaSimple
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloNotariaSimple", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloNotariaSimple", Value)
    End Set
  End Property

  Property SelloNotario() As String _
      Implements IOtrosPolizas.SelloNotario
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloNotario", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloNotario", Value)
    End Set
  End Property

  Property SelloNotarioSimple() As String _
      Implements IOtrosPolizas.SelloNotarioSimple
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SelloNotarioSimple", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SelloNotarioSimple", Value)
    End Set
  End Property

  Property SolucionarPredeterminada() As String _
      Implements IOtrosPolizas.SolucionarPredeterminada
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "SolucionarPredeterminada", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "SolucionarPredeterminada", Value)
    End Set
  End Property

  Property Syncro() As String _
      Implements IOtrosPolizas.Syncro
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "Syncro", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "Syncro", Value)
    End Set
  End Property

  ''' <summary>
  ''' The two TipoIndubitacion keys are stored separately, and this class never copies one into the
  ''' other.
  ''' </summary>
  Property TipoIndubitacionLote() As String _
     Implements IOtrosPolizas.TipoIndubitacionLote
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "TipoIndubitacionLote", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "TipoIndubitacionLote", Value)
    End Set
  End Property

  Property TipoIndubitacionRicoh() As String _
      Implements IOtrosPolizas.TipoIndubitacionRicoh
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "TipoIndubitacionRicoh", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "TipoIndubitacionRicoh", Value)
    End Set
  End Property

  ''' <summary>
  ''' The key name includes "ñ" and must stay spelled exactly so, or entries already in the files
  ''' stop matching.
  ''' </summary>
  Property UltimaPestaña() As String _
     Implements IOtrosPolizas.UltimaPestaña
    Get
      ' The ñ in this literal must survive the source file's encoding. If saving the file changes
      ' that character, the key written here no longer matches the one in existing files.
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "UltimaPestaña", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "UltimaPestaña", Value)
    End Set
  End Property

  Property VersionWord() As String _
      Implements IOtrosPolizas.VersionWord
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "VersionWord", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "VersionWord", Value)
    End Set
  End Property

  Property VerNormalFinCopia() As String _
     Implements IOtrosPolizas.VerNormalFinCopia
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "VerNormalFinCopia", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "VerNormalFinCopia", Value)
    End Set
  End Property


  ''' <summary>
  ''' Foliar and DescontarUnFolio are separate keys, so setting one does not change the other.
  ''' </summary>
  Property Foliar() As String Implements IOtrosPolizas.Foliar
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "Foliar", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "Foliar", Value)
    End Set
  End Property

  Property NoAumentarExpediente() As String Implements IOtrosPolizas.NoAumentarExpediente
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "NoAumentarExpediente", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "NoAumentarExpediente", Value)
    End Set
  End Property

  ''' <summary>
  ''' DriverTest and PortTest are the same entries that DriverPorNombre("Test") and
  ''' PortPorNombre("Test") reach.
  ''' </summary>
  Property DriverTest() As String Implements IOtrosPolizas.DriverTest
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "DriverTest", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "DriverTest", Value)
    End Set
  End Property

  Property PortTest() As String Implements IOtrosPolizas.PortTest
    Get
      Return _inis.Notarnet.ReadEntry("Poliza", _
         "PortTest", "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "PortTest", Value)
    End Set
  End Property

  ''' <summary>
  ''' The key is "Bandeja" joined to the name. "Test" gives "BandejaTest", the same entry as the
  ''' BandejaTest property, and "" or Nothing gives plain "Bandeja". Writing through either route
  ''' changes both views.
  ''' </summary>
  Property BandejaPorNombre(ByVal strNombre As String) As String Implements _
                              IOtrosPolizas.BandejaPorNombre
    Get
      ' VB's & operator treats a Nothing operand as empty text, which is why a Nothing name does
      ' not raise and maps to the plain key. Any other name, such as "Sala", forms a key like
      ' "BandejaSala" that no fixed property covers.
      Return _inis.Notarnet.ReadEntry("Poliza", _
        "Bandeja" & strNombre, "")
    End Get
    Set(ByVal Value As String)
      ' Nothing limits strNombre to known suffixes. A name that matches no existing key writes a
      ' new key instead of updating an existing one.
      _inis.Notarnet.WriteEntry("Poliza", _
       "Bandeja" & strNombre, Value)
    End Set
  End Property

  ''' <summary>
  ''' "Driver" &amp; "Test" is the key DriverTest uses.
  ''' </summary>
  Property DriverPorNombre(ByVal strNombre As String) As String Implements _
                            IOtrosPolizas.DriverPorNombre
    Get
      ' An empty or Nothing name gives the key "Driver", which no fixed property in this class
      ' reads.
      Return _inis.Notarnet.ReadEntry("Poliza", _
       "Driver" & strNombre, "")
    End Get
    Set(ByVal Value As String)
      ' Writing with "Test" changes what DriverTest returns. With any other name, the value sits
      ' under a key that only this accessor reaches.
      _inis.Notarnet.WriteEntry("Poliza", _
       "Driver" & strNombre, Value)
    End Set
  End Property

  ''' <summary>
  ''' "Impresora" &amp; "TestSimple" lands on ImpresoraTestSimple, and an empty name lands on
  ''' Impresora.
  ''' </summary>
  Property ImpresoraPorNombre(ByVal strNombre As String) As String Implements _
                             IOtrosPolizas.ImpresoraPorNombre
    Get
      ' For example, "Test" gives ImpresoraTest, but "Simple" gives ImpresoraSimple, which is not
      ' one of the fixed keys. Only "TestSimple" reaches ImpresoraTestSimple.
      Return _inis.Notarnet.ReadEntry("Poliza", _
       "Impresora" & strNombre, "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "Impresora" & strNombre, Value)
    End Set
  End Property

  ''' <summary>
  ''' Same naming rule with prefix "Port"; "Test" reaches PortTest.
  ''' </summary>
  Property PortPorNombre(ByVal strNombre As String) As String Implements _
                                 IOtrosPolizas.PortPorNombre
    Get
      ' An empty name yields "Port", and "TestSimple" yields "PortTestSimple". Neither has a fixed
      ' property in this class, unlike PortTest.
      Return _inis.Notarnet.ReadEntry("Poliza", _
       "Port" & strNombre, "")
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.WriteEntry("Poliza", _
       "Port" & strNombre, Value)
    End Set
  End Property

  ''' <summary>
  ''' Reads the DocUni INI, section "Imaging". The key name equals the one LimpiarCaras uses, but
  ''' the value is a separate setting in another file.
  ''' </summary>
  Property LimpiarCarasImaging() As String Implements _
                                 IOtrosPolizas.LimpiarCarasImaging
    Get
      ' Because the file and section differ, changing LimpiarCaras in section Poliza leaves this
      ' value as it was, and the reverse holds too.
      Return _inis.DocUni.ReadEntry("Imaging", _
         "LimpiarCaras", "")
    End Get
    Set(ByVal Value As String)
      _inis.DocUni.WriteEntry("Imaging", _
       "LimpiarCaras", Value)
    End Set
  End Property
  ''' <summary>
  ''' Section "Programas", key "Textos", in the DocUni INI rather than the Lorvivex one.
  ''' </summary>
  Property ProgramaTextos() As String Implements _
                                   IOtrosPolizas.ProgramaTextos
    Get
      ' The stored key is "Textos", not the property name, so searching the file for
      ' ProgramaTextos finds nothing.
      Return _inis.DocUni.ReadEntry("Programas", _
         "Textos", "")
    End Get
    Set(ByVal Value As String)
      _inis.DocUni.WriteEntry("Programas", _
       "Textos", Value)
    End Set
  End Property

  Property SelloEncabezado() As String Implements IOtrosPolizas.SelloEncabezado
    Get
      ' The getter and setter both go through the same Otros member, so both directions touch one
      ' entry whose key name is not visible in this class.
      Return _inis.Notarnet.Otros.SelloEncabezado
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.Otros.SelloEncabezado = Value
    End Set
  End Property
  Property SelloEnFirma() As String Implements IOtrosPolizas.SelloEnFirma
    Get
      ' SelloEnFirma uses the same delegation as SelloEncabezado, but through a different Otros
      ' member, which keeps the two values apart.
      Return _inis.Notarnet.Otros.SelloEnFirma
    End Get
    Set(ByVal Value As String)
      _inis.Notarnet.Otros.SelloEnFirma = Value
    End Set
  End Property

#Region "OCR"
  ''' <summary>
  ''' The four OCR values live in section "PolizasOCR" of DocUni and come back as text, with no unit
  ''' conversion done here.
  ''' </summary>
  Property OCR_Alto() As String Implements IOtrosPolizas.OCR_Alto
    Get
      ' The OCR_ prefix appears only in the property names. The stored keys are the bare words, so
      ' a file edited by hand must use Alto, Ancho, Arriba and Izda.
      Return _inis.DocUni.ReadEntry("PolizasOCR", "Alto", "")
    End Get
    Set(ByVal Value As String)
      ' Each OCR setter writes one key. Changing all four values therefore takes four separate
      ' writes, and a reader of the file between them sees some new values and some old ones.
      _inis.DocUni.WriteEntry("PolizasOCR", "Alto", Value)
    End Set
  End Property
  Property OCR_Ancho() As String Implements IOtrosPolizas.OCR_Ancho
    Get
      Return _inis.DocUni.ReadEntry("PolizasOCR", "Ancho", "")
    End Get
    Set(ByVal Value As String)
      _inis.DocUni.WriteEntry("PolizasOCR", "Ancho", Value)
    End Set
  End Property
  Property OCR_Arriba() As String Implements IOtrosPolizas.OCR_Arriba
    Get
      Return _inis.DocUni.ReadEntry("PolizasOCR", "Arriba", "")
    End Get
    Set(ByVal Value As String)
      _inis.DocUni.WriteEntry("PolizasOCR", "Arriba", Value)
    End Set
  End Property
  ''' <summary>
  ''' The stored key is "Izda", not the property's spelling. Existing files depend on that key.
  ''' </summary>
  Property OCR_Izqda() As String Implements IOtrosPolizas.OCR_Izqda
    Get
      ' For example, setting OCR_Izqda to "10" stores "10" under key Izda in PolizasOCR. A key
      ' named Izqda in that section is never read by this getter.
      Return _inis.DocUni.ReadEntry("PolizasOCR", "Izda", "")
    End Get
    Set(ByVal Value As String)
      _inis.DocUni.WriteEntry("PolizasOCR", "Izda", Value)
    End Set
  End Property

#End Region

End Class

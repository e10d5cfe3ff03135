''' <summary>
''' Presents one PelleVan.ClsOtrosPolizas instance to COM clients as a flat set of String
''' properties, where each getter and setter calls straight through to the wrapped member of the
''' same name. The wrapper keeps no state besides that reference, so each read returns what the
''' wrapped object reports at that moment and each write goes there immediately. BandejaPorNombre,
''' DriverPorNombre, ImpresoraPorNombre and PortPorNombre take a name argument and forward it as an
''' index.
''' </summary>
<ComClass(OtrosPolizas.ClassId, OtrosPolizas.InterfaceId, OtrosPolizas.EventsId)> _
Public Class OtrosPolizas

    ''' <summary>
    ''' The ComClass attribute uses these GUIDs as the class, interface and events identifiers.
    ''' Registered COM callers bind to them, so changing any of them makes the class look new to
    ''' those callers.
    ''' </summary>
    Public Const ClassId As String = "bb79fded-8825-4a99-95f6-9e476daaf2b4"
    Public Const InterfaceId As String = "6f77ba95-67f0-4c64-84c0-b2da984c50f5"
    Public Const EventsId As String = "5d6529c0-4b50-4d2a-8530-b03856a66e83"

    ''' <summary>
    ''' This is the only state the wrapper holds. The constructor sets it once and nothing replaces
    ''' it later, and every property below dereferences it, so it must not be Nothing.
    ''' </summary>
    Private _obj As PelleVan.ClsOtrosPolizas

    ''' <summary>
    ''' The constructor makes no Nothing check, so a missing object only shows up as a
    ''' NullReferenceException on the first property access. The class has no public parameterless
    ''' constructor, so COM clients cannot create it directly and must be handed an instance that
    ''' already exists.
    ''' </summary>
    Public Sub New(obj As PelleVan.ClsOtrosPolizas)
        _obj = obj
    End Sub

    ''' <summary>
    ''' This is a plain pass-through with no trimming, conversion or default in either direction. An
    ''' empty or Nothing string is handed over exactly as given.
    ''' </summary>
    Public Property Bandeja As String
        Get
            Return _obj.Bandeja
        End Get
        Set(value As String)
            _obj.Bandeja = value
        End Set
    End Property

    ''' <summary>
    ''' This is an indexed property. On both get and set, strNombre goes unchanged to the wrapped
    ''' member of the same name, and no values are kept per name here. How names are matched, and
    ''' what an unknown or empty name gives, is decided by the wrapped object.
    ''' </summary>
    Public Property BandejaPorNombre(strNombre As String) As String
        Get
            Return _obj.BandejaPorNombre(strNombre)
        End Get
        Set(value As String)
            _obj.BandejaPorNombre(strNombre) = value
        End Set
    End Property
    ''' <summary>
    ''' BandejaTest and BandejaTestSimple are separate members of the wrapped object. This wrapper
    ''' never copies a value between them or into Bandeja, so any link between them would have to
    ''' come from the wrapped object.
    ''' </summary>
    Public Property BandejaTest As String
        Get
            Return _obj.BandejaTest
        End Get
        Set(value As String)
            _obj.BandejaTest = value
        End Set
    End Property
    Public Property BandejaTestSimple As String
        Get
            Return _obj.BandejaTestSimple
        End Get
        Set(value As String)
            _obj.BandejaTestSimple = value
        End Set
    End Property
    ''' <summary>
    ''' Like every member here, this is typed String rather than Boolean or Integer. Callers must
    ''' therefore write the exact text the wrapped object expects, because nothing in this class
    ''' converts the value.
    ''' </summary>
    Public Property BorrarNota As String
        Get
            Return _obj.BorrarNota
        End Get
        Set(value As String)
            _obj.BorrarNota = value
        End Set
    End Property
    Public Property DescontarUnFolio As String
        Get
            Return _obj.DescontarUnFolio
        End Get
        Set(value As String)
            _obj.DescontarUnFolio = value
        End Set
    End Property
    Public Property DesglosarA3 As String
        Get
            Return _obj.DesglosarA3
        End Get
        Set(value As String)
            _obj.DesglosarA3 = value
        End Set
    End Property

    ''' <summary>
    ''' This uses the same keyed forwarding as BandejaPorNombre, with strNombre passed unchanged on
    ''' both read and write.
    ''' </summary>
    Public Property DriverPorNombre(strNombre As String) As String
        Get
            Return _obj.DriverPorNombre(strNombre)
        End Get
        Set(value As String)
            _obj.DriverPorNombre(strNombre) = value
        End Set
    End Property
    Public Property DriverTest As String
        Get
            Return _obj.DriverTest
        End Get
        Set(value As String)
            _obj.DriverTest = value
        End Set
    End Property
    Public Property Foliar As String
        Get
            Return _obj.Foliar
        End Get
        Set(value As String)
            _obj.Foliar = value
        End Set
    End Property
    Public Property HojaNota As String
        Get
            Return _obj.HojaNota
        End Get
        Set(value As String)
            _obj.HojaNota = value
        End Set
    End Property
    Public Property HuecoAsiento As String
        Get
            Return _obj.HuecoAsiento
        End Get
        Set(value As String)
            _obj.HuecoAsiento = value
        End Set
    End Property
    Public Property HuecoFecha As String
        Get
            Return _obj.HuecoFecha
        End Get
        Set(value As String)
            _obj.HuecoFecha = value
        End Set
    End Property
    Public Property ImagingPro As String
        Get
            Return _obj.ImagingPro
        End Get
        Set(value As String)
            _obj.ImagingPro = value
        End Set
    End Property
    Public Property Impresora As String
        Get
            Return _obj.Impresora
        End Get
        Set(value As String)
            _obj.Impresora = value
        End Set
    End Property

    ''' <summary>
    ''' This is another keyed pass-through: the name and the value reach the wrapped
    ''' ImpresoraPorNombre untouched.
    ''' </summary>
    Public Property ImpresoraPorNombre(strNombre As String) As String
        Get
            Return _obj.ImpresoraPorNombre(strNombre)
        End Get
        Set(value As String)
            _obj.ImpresoraPorNombre(strNombre) = value
        End Set
    End Property
    ''' <summary>
    ''' ImpresoraTest and ImpresoraTestSimple are forwarded independently of Impresora and of each
    ''' other.
    ''' </summary>
    Public Property ImpresoraTest As String
        Get
            Return _obj.ImpresoraTest
        End Get
        Set(value As String)
            _obj.ImpresoraTest = value
        End Set
    End Property
    Public Property ImpresoraTestSimple As String
        Get
            Return _obj.ImpresoraTestSimple
        End Get
        Set(value As String)
            _obj.ImpresoraTestSimple = value
        End Set
    End Property
    Public Property ImprimirIndubitada As String
        Get
            Return _obj.ImprimirIndubitada
        End Get
        Set(value As String)
            _obj.ImprimirIndubitada = value
        End Set
    End Property
    Public Property ImprimirTestimonios As String
        Get
            Return _obj.ImprimirTestimonios
        End Get
        Set(value As String)
            _obj.ImprimirTestimonios = value
        End Set
    End Property
    Public Property LimpiarCaras As String
        Get
            Return _obj.LimpiarCaras
        End Get
        Set(value As String)
            _obj.LimpiarCaras = value
        End Set
    End Property
    Public Property LimpiarCarasImaging As String
        Get
            Return _obj.LimpiarCarasImaging
        End Get
        Set(value As String)
            _obj.LimpiarCarasImaging = value
        End Set
    End Property
    Public Property NoAumentarExpediente As String
        Get
            Return _obj.NoAumentarExpediente
        End Get
        Set(value As String)
            _obj.NoAumentarExpediente = value
        End Set
    End Property
    Public Property Notarios As String
        Get
            Return _obj.Notarios
        End Get
        Set(value As String)
            _obj.Notarios = value
        End Set
    End Property
    ''' <summary>
    ''' OCR_Alto, OCR_Ancho, OCR_Arriba and OCR_Izqda are four independent strings. This wrapper
    ''' does no numeric parsing and no range check, so a non-numeric value is handed on without
    ''' error here, and any failure would surface in the wrapped object.
    ''' </summary>
    Public Property OCR_Alto As String
        Get
            Return _obj.OCR_Alto
        End Get
        Set(value As String)
            _obj.OCR_Alto = value
        End Set
    End Property
    Public Property OCR_Ancho As String
        Get
            Return _obj.OCR_Ancho
        End Get
        Set(value As String)
            _obj.OCR_Ancho = value
        End Set
    End Property
    Public Property OCR_Arriba As String
        Get
            Return _obj.OCR_Arriba
        End Get
        Set(value As String)
            _obj.OCR_Arriba = value
        End Set
    End Property
    Public Property OCR_Izqda As String
        Get
            Return _obj.OCR_Izqda
        End Get
        Set(value As String)
            _obj.OCR_Izqda = value
        End Set
    End Property
    Public Property OrdenFoliosPolizas As String
        Get
            Return _obj.OrdenFoliosPolizas
        End Get
        Set(value As String)
            _obj.OrdenFoliosPolizas = value
        End Set
    End Property

    ''' <summary>
    ''' PortPorNombre is the last of the four keyed members. Like the others, it takes its key as a
    ''' plain String and keeps no cache, so two reads with the same name each call the wrapped
    ''' object again.
    ''' </summary>
    Public Property PortPorNombre(strNombre As String) As String
        Get
            Return _obj.PortPorNombre(strNombre)
        End Get
        Set(value As String)
            _obj.PortPorNombre(strNombre) = value
        End Set
    End Property
    Public Property PortTest As String
        Get
            Return _obj.PortTest
        End Get
        Set(value As String)
            _obj.PortTest = value
        End Set
    End Property
    Public Property ProgramaTextos As String
        Get
            Return _obj.ProgramaTextos
        End Get
        Set(value As String)
            _obj.ProgramaTextos = value
        End Set
    End Property
    Public Property RecortarMargenes As String
        Get
            Return _obj.RecortarMargenes
        End Get
        Set(value As String)
            _obj.RecortarMargenes = value
        End Set
    End Property
    ''' <summary>
    ''' The three SaltoPaginasImpares members are separate pass-throughs, and none of them is
    ''' derived from another within this class.
    ''' </summary>
    Public Property SaltoPaginasImpares As String
        Get
            Return _obj.SaltoPaginasImpares
        End Get
        Set(value As String)
            _obj.SaltoPaginasImpares = value
        End Set
    End Property
    Public Property SaltoPaginasImparesSimple As String
        Get
            Return _obj.SaltoPaginasImparesSimple
        End Get
        Set(value As String)
            _obj.SaltoPaginasImparesSimple = value
        End Set
    End Property
    Public Property SaltoPaginasImparesTest As String
        Get
            Return _obj.SaltoPaginasImparesTest
        End Get
        Set(value As String)
            _obj.SaltoPaginasImparesTest = value
        End Set
    End Property
    ''' <summary>
    ''' Each Sello member through SelloTrasladoSimplePos forwards on its own. Writing one here never
    ''' changes another, unless the wrapped object links them.
    ''' </summary>
    Public Property SelloCopiaSimple As String
        Get
            Return _obj.SelloCopiaSimple
        End Get
        Set(value As String)
            _obj.SelloCopiaSimple = value
        End Set
    End Property
    Public Property SelloDocumento As String
        Get
            Return _obj.SelloDocumento
        End Get
        Set(value As String)
            _obj.SelloDocumento = value
        End Set
    End Property
    Public Property SelloEncabezado As String
        Get
            Return _obj.SelloEncabezado
        End Get
        Set(value As String)
            _obj.SelloEncabezado = value
        End Set
    End Property
    Public Property SelloEnFirma As String
        Get
            Return _obj.SelloEnFirma
        End Get
        Set(value As String)
            _obj.SelloEnFirma = value
        End Set
    End Property
    Public Property SelloGrande As String
        Get
            Return _obj.SelloGrande
        End Get
        Set(value As String)
            _obj.SelloGrande = value
        End Set
    End Property
    Public Property SelloNotaria As String
        Get
            Return _obj.SelloNotaria
        End Get
        Set(value As String)
            _obj.SelloNotaria = value
        End Set
    End Property
    Public Property SelloNotariaSimple As String
        Get
            Return _obj.SelloNotariaSimple
        End Get
        Set(value As String)
            _obj.SelloNotariaSimple = value
        End Set
    End Property
    Public Property SelloNotario As String
        Get
            Return _obj.SelloNotario
        End Get
        Set(value As String)
            _obj.SelloNotario = value
        End Set
    End Property
    Public Property SelloNotarioPie As String
        Get
            Return _obj.SelloNotarioPie
        End Get
        Set(value As String)
            _obj.SelloNotarioPie = value
        End Set
    End Property
    Public Property SelloNotarioSimple As String
        Get
            Return _obj.SelloNotarioSimple
        End Get
        Set(value As String)
            _obj.SelloNotarioSimple = value
        End Set
    End Property
    Public Property SelloTrasladoSimplePos As String
        Get
            Return _obj.SelloTrasladoSimplePos
        End Get
        Set(value As String)
            _obj.SelloTrasladoSimplePos = value
        End Set
    End Property
    ''' <summary>
    ''' No locking happens anywhere in this wrapper. Concurrent reads and writes rely entirely on
    ''' whatever the wrapped object provides.
    ''' </summary>
    Public Property SolucionarPredeterminada As String
        Get
            Return _obj.SolucionarPredeterminada
        End Get
        Set(value As String)
            _obj.SolucionarPredeterminada = value
        End Set
    End Property
    Public Property Syncro As String
        Get
            Return _obj.Syncro
        End Get
        Set(value As String)
            _obj.Syncro = value
        End Set
    End Property
    Public Property TipoIndubitacionLote As String
        Get
            Return _obj.TipoIndubitacionLote
        End Get
        Set(value As String)
            _obj.TipoIndubitacionLote = value
        End Set
    End Property
    Public Property TipoIndubitacionRicoh As String
        Get
            Return _obj.TipoIndubitacionRicoh
        End Get
        Set(value As String)
            _obj.TipoIndubitacionRicoh = value
        End Set
    End Property
    Public Property UltimaPestaña As String
        Get
            Return _obj.UltimaPestaña
        End Get
        Set(value As String)
            _obj.UltimaPestaña = value
        End Set
    End Property
    Public Property VerNormalFinCopia As String
        Get
            Return _obj.VerNormalFinCopia
        End Get
        Set(value As String)
            _obj.VerNormalFinCopia = value
        End Set
    End Property
    ''' <summary>
    ''' As with every member above, a get that follows a set returns what the wrapped object now
    ''' reports. That result need not match the value just written if the wrapped object alters it.
    ''' </summary>
    Public Property VersionWord As String
        Get
            Return _obj.VersionWord
        End Get
        Set(value As String)
            _obj.VersionWord = value
        End Set
    End Property
End Class

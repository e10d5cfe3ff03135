''' <summary>
''' Wraps a PelleVan.ClsSeccionOtros instance, given to the constructor, so that COM clients can
''' reach its settings. Every property is a String get/set pair that forwards directly to the
''' same-named member of the wrapped object. This class holds no state beyond that reference and
''' does no checking or conversion, so even values such as TamañoLetra pass through as text. The
''' attribute repeats the GUID literals that are also stored in ClassId, InterfaceId and EventsId,
''' so both must change together to keep the constants matching the registered COM identity. Passing
''' Nothing to New only fails at the first property access.
''' </summary>
<ComClass("33e8360e-1b8c-4640-a120-604f15225cdc", "2d9e3ec8-5645-45a1-a6c1-89b809809333", "67bd133a-9b72-46a9-8f0b-2c84a28fb68d")>
Public Class SeccionOtros
    Public Const ClassId As String = "33e8360e-1b8c-4640-a120-604f15225cdc"
    Public Const InterfaceId As String = "2d9e3ec8-5645-45a1-a6c1-89b809809333"
    Public Const EventsId As String = "67bd133a-9b72-46a9-8f0b-2c84a28fb68d"

    Private _obj As PelleVan.ClsSeccionOtros

    Public Sub New(ByVal obj As PelleVan.ClsSeccionOtros)
        _obj = obj
    End Sub

    Public Property Botonesgrandes() As String
        Get
            Botonesgrandes = _obj.Botonesgrandes
        End Get
        Set(ByVal value As String)
            _obj.Botonesgrandes = value
        End Set
    End Property
    Public Property EnPuntos() As String
        Get
            EnPuntos = _obj.EnPuntos
        End Get
        Set(ByVal value As String)
            _obj.EnPuntos = value
        End Set
    End Property
    Public Property ETIQUETAS() As String
        Get
            ETIQUETAS = _obj.ETIQUETAS
        End Get
        Set(ByVal value As String)
            _obj.ETIQUETAS = value
        End Set
    End Property
    Public Property Interlineado() As String
        Get
            Interlineado = _obj.Interlineado
        End Get
        Set(ByVal value As String)
            _obj.Interlineado = value
        End Set
    End Property
    Public Property NOTARIOS() As String
        Get
            NOTARIOS = _obj.NOTARIOS
        End Get
        Set(ByVal value As String)
            _obj.NOTARIOS = value
        End Set
    End Property
    Public Property PrimeraLinea() As String
        Get
            PrimeraLinea = _obj.PrimeraLinea
        End Get
        Set(ByVal value As String)
            _obj.PrimeraLinea = value
        End Set
    End Property
    Public Property RutaApoderados() As String
        Get
            RutaApoderados = _obj.RutaApoderados
        End Get
        Set(ByVal value As String)
            _obj.RutaApoderados = value
        End Set
    End Property
    Public Property RutaAyuda() As String
        Get
            RutaAyuda = _obj.RutaAyuda
        End Get
        Set(ByVal value As String)
            _obj.RutaAyuda = value
        End Set
    End Property
    Public Property RutaAyudaEscan() As String
        Get
            RutaAyudaEscan = _obj.RutaAyudaEscan
        End Get
        Set(ByVal value As String)
            _obj.RutaAyudaEscan = value
        End Set
    End Property
    Public Property RutaBancos() As String
        Get
            RutaBancos = _obj.RutaBancos
        End Get
        Set(ByVal value As String)
            _obj.RutaBancos = value
        End Set
    End Property
    Public Property RutaConfiguradorEscan() As String
        Get
            RutaConfiguradorEscan = _obj.RutaConfiguradorEscan
        End Get
        Set(ByVal value As String)
            _obj.RutaConfiguradorEscan = value
        End Set
    End Property
    Public Property RutaConsejo() As String
        Get
            RutaConsejo = _obj.RutaConsejo
        End Get
        Set(ByVal value As String)
            _obj.RutaConsejo = value
        End Set
    End Property
    Public Property RutaCopiasAutorizadas() As String
        Get
            RutaCopiasAutorizadas = _obj.RutaCopiasAutorizadas
        End Get
        Set(ByVal value As String)
            _obj.RutaCopiasAutorizadas = value
        End Set
    End Property
    Public Property RutaDatos() As String
        Get
            RutaDatos = _obj.RutaDatos
        End Get
        Set(ByVal value As String)
            _obj.RutaDatos = value
        End Set
    End Property
    Public Property RutaDocumentosComun() As String
        Get
            RutaDocumentosComun = _obj.RutaDocumentosComun
        End Get
        Set(ByVal value As String)
            _obj.RutaDocumentosComun = value
        End Set
    End Property
    Public Property RutaDocumentosPreparacion() As String
        Get
            RutaDocumentosPreparacion = _obj.RutaDocumentosPreparacion
        End Get
        Set(ByVal value As String)
            _obj.RutaDocumentosPreparacion = value
        End Set
    End Property
    Public Property RutaEstatutos() As String
        Get
            RutaEstatutos = _obj.RutaEstatutos
        End Get
        Set(ByVal value As String)
            _obj.RutaEstatutos = value
        End Set
    End Property
    Public Property RutaFax() As String
        Get
            RutaFax = _obj.RutaFax
        End Get
        Set(ByVal value As String)
            _obj.RutaFax = value
        End Set
    End Property
    Public Property RutaFinal() As String
        Get
            RutaFinal = _obj.RutaFinal
        End Get
        Set(ByVal value As String)
            _obj.RutaFinal = value
        End Set
    End Property
    Public Property RutaGestion() As String
        Get
            RutaGestion = _obj.RutaGestion
        End Get
        Set(ByVal value As String)
            _obj.RutaGestion = value
        End Set
    End Property
    Public Property RutaInisWeb() As String
        Get
            RutaInisWeb = _obj.RutaInisWeb
        End Get
        Set(ByVal value As String)
            _obj.RutaInisWeb = value
        End Set
    End Property
    Public Property RutaModelos() As String
        Get
            RutaModelos = _obj.RutaModelos
        End Get
        Set(ByVal value As String)
            _obj.RutaModelos = value
        End Set
    End Property
    Public Property RutaPolizasModelos() As String
        Get
            RutaPolizasModelos = _obj.RutaPolizasModelos
        End Get
        Set(ByVal value As String)
            _obj.RutaPolizasModelos = value
        End Set
    End Property
    Public Property RutaProcuradores() As String
        Get
            RutaProcuradores = _obj.RutaProcuradores
        End Get
        Set(ByVal value As String)
            _obj.RutaProcuradores = value
        End Set
    End Property
    Public Property RutaProtocolos() As String
        Get
            RutaProtocolos = _obj.RutaProtocolos
        End Get
        Set(ByVal value As String)
            _obj.RutaProtocolos = value
        End Set
    End Property
    Public Property RutaSociedades() As String
        Get
            RutaSociedades = _obj.RutaSociedades
        End Get
        Set(ByVal value As String)
            _obj.RutaSociedades = value
        End Set
    End Property
    Public Property RutaTrabajo() As String
        Get
            RutaTrabajo = _obj.RutaTrabajo
        End Get
        Set(ByVal value As String)
            _obj.RutaTrabajo = value
        End Set
    End Property
    Public Property RutaWindows() As String
        Get
            RutaWindows = _obj.RutaWindows
        End Get
        Set(ByVal value As String)
            _obj.RutaWindows = value
        End Set
    End Property
    Public Property RutaWord() As String
        Get
            RutaWord = _obj.RutaWord
        End Get
        Set(ByVal value As String)
            _obj.RutaWord = value
        End Set
    End Property
    Public Property SelloEncabezado() As String
        Get
            SelloEncabezado = _obj.SelloEncabezado
        End Get
        Set(ByVal value As String)
            _obj.SelloEncabezado = value
        End Set
    End Property
    Public Property SelloEnFirma() As String
        Get
            SelloEnFirma = _obj.SelloEnFirma
        End Get
        Set(ByVal value As String)
            _obj.SelloEnFirma = value
        End Set
    End Property
    Public Property Tabulaciones() As String
        Get
            Tabulaciones = _obj.Tabulaciones
        End Get
        Set(ByVal value As String)
            _obj.Tabulaciones = value
        End Set
    End Property
    Public Property TamañoLetra() As String
        Get
            TamañoLetra = _obj.TamañoLetra
        End Get
        Set(ByVal value As String)
            _obj.TamañoLetra = value
        End Set
    End Property
    Public Property TipoLetra() As String
        Get
            TipoLetra = _obj.TipoLetra
        End Get
        Set(ByVal value As String)
            _obj.TipoLetra = value
        End Set
    End Property
End Class

''' <summary>
''' Gives typed access to the "Otros" section of an INI file. ClsLorvivexIni passes the file path to
''' its base ClsIni and owns one ClsSeccionOtros, which holds a reference back to that same ClsIni.
''' Each string property on the section forwards a get to ReadEntry and a set to WriteEntry, using
''' section "Otros" and a key that matches the property name. The section object keeps no copy of
''' any value, so every read and write goes through ClsIni.
''' </summary>
Public Class ClsLorvivexIni
    Inherits ClsIni

    Public Sub New(strPathIni As String)
        ' The path goes only to the base class, and the section object reads and writes through
        ' that base instance. Any handling of a missing or bad path therefore belongs to ClsIni.
        MyBase.New(strPathIni)
    End Sub

    ''' <summary>
    ''' Passing Me here is valid because VB runs instance field initializers after the MyBase.New
    ''' call completes. The section therefore receives a base object that is already built. Only one
    ''' section instance exists for each INI object.
    ''' </summary>
    Private _seccionOtros As New ClsSeccionOtros(Me)
    ''' <summary>
    ''' Read-only and always returns the same instance made at construction, so callers cannot swap
    ''' in a section bound to another file.
    ''' </summary>
    Public ReadOnly Property Otros As ClsSeccionOtros
        Get
            Return _seccionOtros
        End Get
    End Property

End Class

Public Class ClsSeccionOtros

    ''' <summary>
    ''' Every property in this class uses this constant as its section name. Changing it moves all
    ''' keys to a different section of the file, leaving existing entries under "Otros" unread.
    ''' </summary>
    Protected Const cteNombreSeccion As String = "Otros"

    ''' <summary>
    ''' Assigned only in the constructor and shared with the owning ClsLorvivexIni. It is Protected
    ''' and not ReadOnly, so derived classes could rebind it.
    ''' </summary>
    Protected _ini As ClsIni

    ''' <summary>
    ''' The reference is stored as given with no check. If Nothing is passed, each property accessor
    ''' fails with a NullReferenceException on first use, not at construction.
    ''' </summary>
    Public Sub New(Ini As ClsIni)
        _ini = Ini
    End Sub

    ''' <summary>
    ''' Every property below follows this pattern: a String value, a getter that calls ReadEntry
    ''' with "" as the third argument, and a setter that calls WriteEntry. The key literal is
    ''' written twice, once in each accessor, so a rename must change both or reads and writes will
    ''' hit different keys.
    ''' </summary>
    Property RutaModelos As String
        Get
            ' Because the value comes straight from ClsIni on each access, two reads can differ if
            ' something else writes the file between them.
            Return _ini.ReadEntry(cteNombreSeccion, "RutaModelos", "")
        End Get
        Set(value As String)
            ' The value is passed unchanged; no trimming, validation or path normalisation happens
            ' here.
            _ini.WriteEntry(cteNombreSeccion, "RutaModelos", value)
        End Set
    End Property

    Property RutaWord As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaWord", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaWord", value)
        End Set
    End Property

    Property RutaFax As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaFax", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaFax", value)
        End Set
    End Property

    Property RutaProtocolos As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaProtocolos", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaProtocolos", value)
        End Set
    End Property

    Property RutaDatos As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaDatos", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaDatos", value)
        End Set
    End Property

    Property RutaConsejo As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaConsejo", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaConsejo", value)
        End Set
    End Property

    Property RutaWindows As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaWindows", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaWindows", value)
        End Set
    End Property

    Property RutaGestion As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaGestion", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaGestion", value)
        End Set
    End Property

    Property RutaDocumentosPreparacion As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaDocumentosPreparacion", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaDocumentosPreparacion", value)
        End Set
    End Property

    Property RutaProcuradores As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaProcuradores", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaProcuradores", value)
        End Set
    End Property

    Property RutaBancos As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaBancos", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaBancos", value)
        End Set
    End Property

    Property RutaSociedades As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaSociedades", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaSociedades", value)
        End Set
    End Property

    Property RutaApoderados As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaApoderados", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaApoderados", value)
        End Set
    End Property

    Property RutaDocumentosComun As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaDocumentosComun", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaDocumentosComun", value)
        End Set
    End Property

    Property RutaTrabajo As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaTrabajo", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaTrabajo", value)
        End Set
    End Property

    Property RutaInisWeb As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaInisWeb", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaInisWeb", value)
        End Set
    End Property

    Property RutaEstatutos As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaEstatutos", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaEstatutos", value)
        End Set
    End Property

    ''' <summary>
    ''' Kept as text like every other entry, even though the name suggests a setting rather than a
    ''' path. Any conversion to a Boolean or number is left to callers.
    ''' </summary>
    Property Botonesgrandes As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "Botonesgrandes", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "Botonesgrandes", value)
        End Set
    End Property

    ''' <summary>
    ''' The key is upper case, matching the property name. Since key text is passed as written, keep
    ''' the same casing if this property is renamed.
    ''' </summary>
    Property NOTARIOS As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "NOTARIOS", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "NOTARIOS", value)
        End Set
    End Property

    Property ETIQUETAS As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "ETIQUETAS", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "ETIQUETAS", value)
        End Set
    End Property

    Property TipoLetra As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "TipoLetra", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "TipoLetra", value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other keys, this one contains the non-ASCII letter ñ, so the exact characters
    ''' must be kept in both accessors.
    ''' </summary>
    Property TamañoLetra As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "TamañoLetra", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "TamañoLetra", value)
        End Set
    End Property

    Property Interlineado As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "Interlineado", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "Interlineado", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as a string like the rest; any meaning as a flag or unit depends on how callers parse
    ''' it.
    ''' </summary>
    Property EnPuntos As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "EnPuntos", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "EnPuntos", value)
        End Set
    End Property

    Property SelloEncabezado As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "SelloEncabezado", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "SelloEncabezado", value)
        End Set
    End Property

    Property SelloEnFirma As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "SelloEnFirma", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "SelloEnFirma", value)
        End Set
    End Property

    ''' <summary>
    ''' This key uses the same "Otros" section and the same pattern as every property above it.
    ''' Adding a new entry means copying this shape with a new key literal.
    ''' </summary>
    Property RutaCopiasAutorizadas As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaCopiasAutorizadas", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaCopiasAutorizadas", value)
        End Set
    End Property

    Property RutaAyuda As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaAyuda", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaAyuda", value)
        End Set
    End Property

    Property RutaPolizasModelos As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaPolizasModelos", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaPolizasModelos", value)
        End Set
    End Property

    Property RutaConfiguradorEscan As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaConfiguradorEscan", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaConfiguradorEscan", value)
        End Set
    End Property

    Property RutaAyudaEscan As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaAyudaEscan", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaAyudaEscan", value)
        End Set
    End Property

    Property Tabulaciones As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "Tabulaciones", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "Tabulaciones", value)
        End Set
    End Property

    Property PrimeraLinea As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "PrimeraLinea", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "PrimeraLinea", value)
        End Set
    End Property

    ''' <summary>
    ''' This is the last entry in the section. Its key and property name match like the others, so
    ''' the INI file carries "RutaFinal" under "Otros".
    ''' </summary>
    Property RutaFinal As String
        Get
            Return _ini.ReadEntry(cteNombreSeccion, "RutaFinal", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(cteNombreSeccion, "RutaFinal", value)
        End Set
    End Property

End Class

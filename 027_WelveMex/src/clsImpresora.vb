''' <summary>
''' One print profile. Every property reads or writes a key in the INI section named by
''' Identificador. Nothing is cached: each Get reads the file and each Set writes it at once.
''' </summary>
<Microsoft.VisualBasic.ComClass()> _
Public Class ClsImpresora
    Implements IWelveMex.ClsImpresora

    ''' <summary>
    ''' Owner that supplies the INI access object. Every property below reaches the file through it.
    ''' It is not checked for Nothing, so a profile built without a parent fails on its first
    ''' property access rather than at construction.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Section name in the Lorvivex INI. It is fixed at construction and shared with any other
    ''' instance built with the same name.
    ''' </summary>
    Private _Identificacion As String

    ''' <summary>
    ''' Constructor al que debemos proveer obligatoriamente
    ''' el nombre de la clave en el INI que identifica
    ''' esta impresora.
    ''' </summary>
    ''' <param name="parent"></param>
    ''' <param name="strIdentificacion"></param>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet, _
                   ByVal strIdentificacion As String)
        ' Neither argument is validated here, so the profile works only if the caller passes a
        ' live parent and a section name.
        _parent = parent
        ' Nothing reassigns this field after construction, so every property of one instance
        ' targets the same section. For example, a profile built with "Polizas" reads and writes
        ' only under [Polizas].
        _Identificacion = strIdentificacion
    End Sub

    ''' <summary>
    ''' Hidden from COM clients. It is looked up through _parent on each access instead of being
    ''' cached, so the profile uses whatever INI object the parent holds at that moment.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' ClsImpresoras matches this value to find a profile by name, and it skips empty values when
    ''' building its array.
    ''' </summary>
    Public ReadOnly Property Identificador() As String _
           Implements IWelveMex.ClsImpresora.Identificador
        Get
            ' Returns the name given at construction, not anything read from the file, so it is
            ' available even when the section does not yet exist.
            Return _Identificacion
        End Get
    End Property

    ''' <summary>
    ''' All values are plain strings, and a missing key reads as "". Callers parse flags and numbers
    ''' themselves. The key is spelled in upper case, unlike the others; keep each key string
    ''' unchanged, because the file already holds these names.
    ''' </summary>
    Public Property Contador() As String _
           Implements IWelveMex.ClsImpresora.Contador
        Get
            ' On a profile built as "Defecto", reading Contador asks ReadEntry for key CONTADOR in
            ' section [Defecto], with "" as the fallback argument.
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "CONTADOR", "")
        End Get
        Set(ByVal value As String)
            ' The value is handed to WriteEntry as received. No trimming, case change or check
            ' happens here.
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "CONTADOR", value)
        End Set
    End Property
    ''' <summary>
    ''' Property name and key differ: Nombre is stored under the key "Impresora".
    ''' </summary>
    Public Property Nombre() As String _
           Implements IWelveMex.ClsImpresora.Nombre
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Impresora", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Impresora", value)
        End Set
    End Property
    ''' <summary>
    ''' Like each property that follows, this is a Get and Set pair on one key. On the Matriz
    ''' profile, Bandeja reads and writes key Bandeja in section [Matriz].
    ''' </summary>
    Public Property Bandeja() As String _
           Implements IWelveMex.ClsImpresora.Bandeja
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Bandeja", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Bandeja", value)
        End Set
    End Property
    ''' <summary>
    ''' Flags such as this one are stored and returned exactly as written. No true/false conversion
    ''' happens here.
    ''' </summary>
    Public Property Ascendente() As String _
           Implements IWelveMex.ClsImpresora.Ascendente
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Ascendente", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Ascendente", value)
        End Set
    End Property
    Public Property Orden() As String _
           Implements IWelveMex.ClsImpresora.Orden
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Orden", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Orden", value)
        End Set
    End Property
    ''' <summary>
    ''' Sello, SelloCopiaSimple, SelloDocumento and SelloNotaria use four separate keys, so changing
    ''' one leaves the others untouched.
    ''' </summary>
    Public Property Sello() As String _
           Implements IWelveMex.ClsImpresora.Sello
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Sello", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Sello", value)
        End Set
    End Property
    Public Property Duplex() As String _
           Implements IWelveMex.ClsImpresora.Duplex
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Duplex", "")
        End Get
        Set(ByVal value As String)
            ' Each Set writes to the file at once. Setting several properties of one profile
            ' therefore makes one write per property, with no batching here.
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Duplex", value)
        End Set
    End Property
    Public Property Guionar() As String _
           Implements IWelveMex.ClsImpresora.Guionar
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Guionar", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Guionar", value)
        End Set
    End Property
    Public Property NombreDoc() As String _
           Implements IWelveMex.ClsImpresora.NombreDoc
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "NombreDoc", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "NombreDoc", value)
        End Set
    End Property
    ''' <summary>
    ''' NombreOficial and NombreDoc are keys of their own, separate from the "Impresora" key behind
    ''' Nombre.
    ''' </summary>
    Public Property NombreOficial() As String _
           Implements IWelveMex.ClsImpresora.NombreOficial
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "NombreOficial", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "NombreOficial", value)
        End Set
    End Property
    Public Property SelloCopiaSimple() As String _
           Implements IWelveMex.ClsImpresora.SelloCopiaSimple
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloCopiaSimple", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloCopiaSimple", value)
        End Set
    End Property
    Public Property SelloDocumento() As String _
           Implements IWelveMex.ClsImpresora.SelloDocumento
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloDocumento", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloDocumento", value)
        End Set
    End Property
    ''' <summary>
    ''' FolioRegistro and PreguntarFolioRegistro use different keys, so one can be set without the
    ''' other.
    ''' </summary>
    Public Property FolioRegistro() As String _
           Implements IWelveMex.ClsImpresora.FolioRegistro
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "FolioRegistro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "FolioRegistro", value)
        End Set
    End Property
    Public Property SelloNotaria() As String _
           Implements IWelveMex.ClsImpresora.SelloNotaria
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloNotaria", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloNotaria", value)
        End Set
    End Property
    Public Property SimpleComprimido() As String _
           Implements IWelveMex.ClsImpresora.SimpleComprimido
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SimpleComprimido", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SimpleComprimido", value)
        End Set
    End Property
    Public Property SaltoPaginasImpares() As String _
           Implements IWelveMex.ClsImpresora.SaltoPaginasImpares
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SaltoPaginasImpares", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SaltoPaginasImpares", value)
        End Set
    End Property
    Public Property MantenerArancel() As String _
           Implements IWelveMex.ClsImpresora.MantenerArancel
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "MantenerArancel", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "MantenerArancel", value)
        End Set
    End Property
    Public Property FirmaDebajoSello() As String _
           Implements IWelveMex.ClsImpresora.FirmaDebajoSello
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "FirmaDebajoSello", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "FirmaDebajoSello", value)
        End Set
    End Property
    Public Property VerNormalFinCopia() As String _
           Implements IWelveMex.ClsImpresora.VerNormalFinCopia
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "VerNormalFinCopia", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "VerNormalFinCopia", value)
        End Set
    End Property
    Public Property PreguntarFolioRegistro() As String _
           Implements IWelveMex.ClsImpresora.PreguntarFolioRegistro
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "PreguntarFolioRegistro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "PreguntarFolioRegistro", value)
        End Set
    End Property
    ''' <summary>
    ''' Last of the per-profile keys. A new setting follows the same pattern: a property whose Get
    ''' and Set name one key in _Identificacion's section, plus a matching member in the
    ''' IWelveMex.ClsImpresora interface it implements.
    ''' </summary>
    Public Property ImprimirIndubitada() As String _
           Implements IWelveMex.ClsImpresora.ImprimirIndubitada
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "ImprimirIndubitada", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "ImprimirIndubitada", value)
        End Set
    End Property

End Class

''' <summary>
''' Exposes the settings of one printer as string properties stored in the Notarnet INI, under a
''' section named by the identifier given at construction. Each getter reads its key from that
''' section through InisNotarnet.Notarnet.ReadEntry, passing an empty string as the default. Each
''' setter writes the key back through WriteEntry, so the object itself holds no setting values.
''' Instances can be created only inside this assembly, because the constructor is Friend. They
''' reach the INI wrapper through the parent EnlaceNotarnet.
''' </summary>
<ComClass("df05aa5f-f9b3-48b4-bfd9-d82c04468436", "0f8aaea2-15a5-497c-81ea-1ab64020fa4f", "dad0155f-453f-4afb-9044-a3b35f7bd3e2")> _
Public Class ClsImpresora


    ''' <summary>
    ''' Read on every property access, because InisNotarnet is fetched from it each time rather than
    ''' stored.
    ''' </summary>
    Friend _parent As EnlaceNotarnet = Nothing
    ''' <summary>
    ''' The INI section that holds every key of this printer. It is fixed once the constructor has
    ''' run.
    ''' </summary>
    Private _Identificacion As String
    ''' <summary>
    ''' Two instances built with the same identifier read and write the same INI section, so a
    ''' change through one shows up on the next read through the other.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet, ByVal strIdentificacion As String)
        _parent = parent
        _Identificacion = strIdentificacion
    End Sub

    ''' <summary>
    ''' Hidden from COM. It gives the properties below their way into the INI wrapper.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property


    ReadOnly Property Identificador() As String
        Get
            Return _Identificacion
        End Get
    End Property


    ''' <summary>
    ''' CONTADOR is the only key written in capitals. Every property passes its key name literally,
    ''' so renaming a property does not change where its value is stored.
    ''' </summary>
    Property Contador() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "CONTADOR", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "CONTADOR", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored under the key Impresora, not Nombre; this is one place where the property name and
    ''' the INI key differ.
    ''' </summary>
    Property Nombre() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Impresora", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Impresora", value)
        End Set
    End Property

    Property Bandeja() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Bandeja", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Bandeja", value)
        End Set
    End Property

    ''' <summary>
    ''' Values are kept as strings even when they look like flags or numbers. Any conversion is left
    ''' to the caller, and an unset key reads back as an empty string.
    ''' </summary>
    Property Ascendente() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Ascendente", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Ascendente", value)
        End Set
    End Property

    Property Orden() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Orden", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Orden", value)
        End Set
    End Property

    Property Sello() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Sello", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Sello", value)
        End Set
    End Property

    ''' <summary>
    ''' Like the other properties, it reads and writes the file on every access; nothing is
    ''' validated on the way in.
    ''' </summary>
    Property Duplex() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Duplex", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Duplex", value)
        End Set
    End Property

    Property Guionar() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "Guionar", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "Guionar", value)
        End Set
    End Property
    ''' <summary>
    ''' direccion del documento(path)
    ''' </summary>
    Property NombreDoc() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "NombreDoc", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "NombreDoc", value)
        End Set
    End Property

    Property NombreOficial() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "NombreOficial", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "NombreOficial", value)
        End Set
    End Property

    Property SelloCopiaSimple() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloCopiaSimple", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloCopiaSimple", value)
        End Set
    End Property


    Property SelloDocumento() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloDocumento", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloDocumento", value)
        End Set
    End Property

    ''' <summary>
    ''' FolioRegistro and PreguntarFolioRegistro are separate keys in the same section. Setting one
    ''' does not touch the other.
    ''' </summary>
    Property FolioRegistro() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "FolioRegistro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "FolioRegistro", value)
        End Set
    End Property

    Property SelloNotaria() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SelloNotaria", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SelloNotaria", value)
        End Set
    End Property

    Property SimpleComprimido() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SimpleComprimido", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SimpleComprimido", value)
        End Set
    End Property

    Property SaltoPaginasImpares() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "SaltoPaginasImpares", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "SaltoPaginasImpares", value)
        End Set
    End Property


#Region "Matriz"
    ''' <summary>
    ''' The Matriz, Peticion and Testimonio regions only group the code. Their keys live in the same
    ''' section as all the others.
    ''' </summary>
    Property MantenerArancel() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "MantenerArancel", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "MantenerArancel", value)
        End Set
    End Property

    Property FirmaDebajoSello() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "FirmaDebajoSello", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "FirmaDebajoSello", value)
        End Set
    End Property
    Property VerNormalFinCopia() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "VerNormalFinCopia", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "VerNormalFinCopia", value)
        End Set
    End Property
#End Region
#Region "Peticion"
    Property PreguntarFolioRegistro() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "PreguntarFolioRegistro", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "PreguntarFolioRegistro", value)
        End Set
    End Property
#End Region
#Region "Testimonio"
    ''' <summary>
    ''' The setter writes the given string as is, so an empty string is stored rather than removing
    ''' the key.
    ''' </summary>
    Property ImprimirIndubitada() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry(_Identificacion, "ImprimirIndubitada", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry(_Identificacion, "ImprimirIndubitada", value)
        End Set
    End Property
#End Region
End Class

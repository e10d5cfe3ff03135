Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposRepresentantes: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("410B1A2F-5896-40D1-A44D-4C45E7CDA4DB", "15CAC86F-859F-426A-871F-638F8B12BD3E", "B906E50E-C682-4FED-BB96-BAF8666A2AF0")> _
Public Class ClsCamposRepresentantes
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposRepresentantes

    ''' <summary>
    ''' Exposes a set of text fields under typed names on top of the shared field-collection base
    ''' class, which holds the fields and does the real work. Every shared member is overridden only
    ''' to forward to the base, so one member satisfies both the general field interface and the
    ''' representatives interface. Each named property resolves its field by passing a fixed string
    ''' to CampoPorNombre, so field access by name and by property goes through the same path. The
    ''' only member with its own logic is ConstanteAsociada, which supplies this collection's type
    ''' constant. The constructor hands the link and settings objects to the base before any
    ''' property can be used.
    ''' </summary>
    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposRepresentantes.GuardarCambiosInmediatamente
        Get
            ' Reads the base value unchanged, so this setting behaves exactly as in any other
            ' field collection built on the same base.
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            ' Writes straight through to the base, so any saving behaviour tied to this flag stays
            ' in the base class.
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    ''' <summary>
    ''' In VB an Implements clause must sit on a member declared in this class, so this override
    ''' maps the inherited lookup onto both interfaces without changing its result.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposRepresentantes.CampoPorNombre
        Get
            ' Every named property below calls Me.CampoPorNombre and lands here, so changing this
            ' forwarding changes how all of them resolve their fields.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' Lookup by numeric id goes to the base unchanged; the meaning and range of the id are decided
    ''' there.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposRepresentantes.CampoPorId
        Get
            ' Passes the Short id through as given, with no range check in this class.
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' The count comes from the base, so it reflects whatever fields the base loaded, not the
    ''' number of named properties declared here.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposRepresentantes.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' This is the one shared member whose value is not taken from the base; it identifies this
    ''' collection as the representatives type.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposRepresentantes.ConstanteAsociada
        Get
            ' A new ClsConstantesCampos is built on every read and only C_TIPOREP is taken from
            ' it, so the value is never cached in this class.
            Return New ClsConstantesCampos().C_TIPOREP
        End Get
    End Property

    ''' <summary>
    ''' Declared with Overloads rather than Overrides, so it hides the base method by signature
    ''' while giving ICamposRepresentantes its own GetEnumerator mapping.
    ''' </summary>
    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposRepresentantes.GetEnumerator
        ' Enumeration walks the base collection, so it yields the same fields that NumeroCampos
        ' counts.
        Return MyBase.GetEnumerator
    End Function

    ''' <summary>
    ''' The string passed to CampoPorNombre is the real lookup key, so renaming this property does
    ''' not change which field it returns, and editing the string does.
    ''' </summary>
    ReadOnly Property PodCaducidad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodCaducidad
        Get
            ' Going through Me.CampoPorNombre rather than MyBase keeps any override of the lookup
            ' in force for the named properties too.
            Return Me.CampoPorNombre("PodCaducidad")
        End Get
    End Property

    ReadOnly Property PodCargo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodCargo
        Get
            Return Me.CampoPorNombre("PodCargo")
        End Get
    End Property

    ReadOnly Property PodDniRepresentado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodDniRepresentado
        Get
            Return Me.CampoPorNombre("PodDniRepresentado")
        End Get
    End Property

    ReadOnly Property PodDniRepresentante() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodDniRepresentante
        Get
            Return Me.CampoPorNombre("PodDniRepresentante")
        End Get
    End Property

    ReadOnly Property PodDomicilioEspecial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodDomicilioEspecial
        Get
            Return Me.CampoPorNombre("PodDomicilioEspecial")
        End Get
    End Property

    ReadOnly Property PodFacultades() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFacultades
        Get
            Return Me.CampoPorNombre("PodFacultades")
        End Get
    End Property

    ''' <summary>
    ''' The key is used exactly as written, including its spelling, so it must match the field name
    ''' in the field file character for character.
    ''' </summary>
    ReadOnly Property PodFalcultad_Avales() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Avales
        Get
            Return Me.CampoPorNombre("PodFalcultad_Avales")
        End Get
    End Property

    ''' <summary>
    ''' Each faculty property has a matching _Limite property with its own key, so the two are
    ''' separate fields and must be looked up separately.
    ''' </summary>
    ReadOnly Property PodFalcultad_Avales_Limite() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Avales_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Avales_Limite")
        End Get
    End Property

    ReadOnly Property PodFalcultad_AvalesTerceros() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_AvalesTerceros
        Get
            Return Me.CampoPorNombre("PodFalcultad_AvalesTerceros")
        End Get
    End Property

    ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_AvalesTerceros_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_AvalesTerceros_Limite")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Contratos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Contratos
        Get
            Return Me.CampoPorNombre("PodFalcultad_Contratos")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Contratos_Limite() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Contratos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Contratos_Limite")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Creditos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Creditos
        Get
            Return Me.CampoPorNombre("PodFalcultad_Creditos")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Creditos_Limite() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Creditos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Creditos_Limite")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Letras() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Letras
        Get
            Return Me.CampoPorNombre("PodFalcultad_Letras")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Letras_Limite() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Letras_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Letras_Limite")
        End Get
    End Property

    ReadOnly Property PodFalcultad_OperarBancos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_OperarBancos
        Get
            Return Me.CampoPorNombre("PodFalcultad_OperarBancos")
        End Get
    End Property

    ReadOnly Property PodFalcultad_OperarBancos_Limite() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_OperarBancos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_OperarBancos_Limite")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Prestamos() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Prestamos
        Get
            Return Me.CampoPorNombre("PodFalcultad_Prestamos")
        End Get
    End Property

    ReadOnly Property PodFalcultad_Prestamos_Limite() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFalcultad_Prestamos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Prestamos_Limite")
        End Get
    End Property

    ''' <summary>
    ''' Like the other properties, this returns a field object through ICampoTextos rather than a
    ''' typed date, so any formatting of its value is left to that object.
    ''' </summary>
    ReadOnly Property PodFecha() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodFecha
        Get
            Return Me.CampoPorNombre("PodFecha")
        End Get
    End Property

    ReadOnly Property PodMunicipioEspecial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodMunicipioEspecial
        Get
            Return Me.CampoPorNombre("PodMunicipioEspecial")
        End Get
    End Property

    ReadOnly Property PodNotario() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodNotario
        Get
            Return Me.CampoPorNombre("PodNotario")
        End Get
    End Property

    ReadOnly Property PodNotas() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodNotas
        Get
            Return Me.CampoPorNombre("PodNotas")
        End Get
    End Property

    ReadOnly Property PodPoblacion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodPoblacion
        Get
            Return Me.CampoPorNombre("PodPoblacion")
        End Get
    End Property

    ReadOnly Property PodPoder() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodPoder
        Get
            Return Me.CampoPorNombre("PodPoder")
        End Get
    End Property

    ReadOnly Property PodProtocolo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodProtocolo
        Get
            Return Me.CampoPorNombre("PodProtocolo")
        End Get
    End Property

    ReadOnly Property PodProvinciaEspecial() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodProvinciaEspecial
        Get
            Return Me.CampoPorNombre("PodProvinciaEspecial")
        End Get
    End Property

    ReadOnly Property PodRegistro() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegistro
        Get
            Return Me.CampoPorNombre("PodRegistro")
        End Get
    End Property

    ''' <summary>
    ''' The PodRegMercantil_ keys form one group that is resolved the same way as every other field,
    ''' with no extra handling in this class.
    ''' </summary>
    ReadOnly Property PodRegMercantil_Fecha() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_Fecha
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Fecha")
        End Get
    End Property

    ReadOnly Property PodRegMercantil_Folio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_Folio
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Folio")
        End Get
    End Property

    ReadOnly Property PodRegMercantil_General() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_General
        Get
            Return Me.CampoPorNombre("PodRegMercantil_General")
        End Get
    End Property

    ReadOnly Property PodRegMercantil_Hoja() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_Hoja
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Hoja")
        End Get
    End Property

    ReadOnly Property PodRegMercantil_Inscripcion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_Inscripcion
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Inscripcion")
        End Get
    End Property

    ReadOnly Property PodRegMercantil_Lugar() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_Lugar
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Lugar")
        End Get
    End Property

    ReadOnly Property PodRegMercantil_Seccion() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_Seccion
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Seccion")
        End Get
    End Property

    ''' <summary>
    ''' Like its siblings, this builds its key from a literal on every read and keeps nothing
    ''' cached, so a field the base replaces is seen at once.
    ''' </summary>
    ReadOnly Property PodRegMercantil_Tomo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposRepresentantes.PodRegMercantil_Tomo
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Tomo")
        End Get
    End Property

    ''' <summary>
    ''' Both arguments are required to build the object, since the base constructor is the only
    ''' place they are passed on to.
    ''' </summary>
    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        ' The call goes to the base before anything else, so the fields are in the base's hands
        ' before any named property can reach them.
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace

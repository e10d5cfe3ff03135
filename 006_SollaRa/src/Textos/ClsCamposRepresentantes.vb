' Gives typed, named access to one family of text fields whose names all begin with "Pod". The
' class adds no state of its own: the constructor hands both arguments to ClsCamposTextos, and the
' lookup, count and enumeration members pass straight through to it. Each named property looks its
' field up by a fixed string through CampoPorNombre. The class differs from its sibling field
' classes in only two ways: the string constant that ConstanteAsociada returns, and its list of
' named properties. The ComClass attribute and the Implements clauses expose all of this under the
' interface of the same name in ISollaRa.Textos.
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos

''' <summary>
''' The three GUIDs are the COM class, interface and event identifiers for this type. COM clients
''' that are already registered bind to these exact values, so changing any of them breaks those
''' clients, and copying them into another class would make the registrations collide.
''' </summary>
<ComClass("1B54B83A-EBC5-41B3-92C9-CB836E18E18B", "2BEDFC73-C697-427D-B2D5-77DA61893682", "BC6F637F-7229-4D35-AEFD-B8D2F011440D")> _
Public Class ClsCamposRepresentantes
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposRepresentantes

    ''' <summary>
    ''' Both arguments go to the base constructor unchanged. This class keeps nothing of its own, so
    ''' every field it returns comes from whatever the base builds from these two objects.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceLorvivex, ByVal ini As ClsIni)
        MyBase.New(en, ini)
    End Sub
    ''' <summary>
    ''' This override only delegates to the base lookup. It exists so that this class can bind the
    ''' base behaviour to the CampoPorNombre member of the interface. Every named property below
    ''' reads through this member, so any change here changes all of them at once.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorNombre
        Get

            ' The result, including what happens for a name that the base does not hold, is
            ' decided entirely by ClsCamposTextos.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The id is a Short, so callers can only pass values from -32768 to 32767. Any meaning of
    ''' those values and any range check belong to the base.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposTextos.CampoPorId
        Get

            Return MyBase.CampoPorId(id)
        End Get
    End Property

    ''' <summary>
    ''' This is the base count of fields. It is not the number of named properties declared in this
    ''' class, and the two need not match.
    ''' </summary>
    Public Overrides ReadOnly Property NumeroCampos As Integer Implements ISollaRa.Textos.ClsCamposTextos.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is created on every read, and only its C_TIPOREP member is used.
    ''' The sibling classes use C_TIPOSOC and C_TIPOTES in the same place, and this value is the
    ''' only thing that tells the field sets apart through the shared interface.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements ISollaRa.Textos.ClsCamposTextos.ConstanteAsociada
        Get
            Dim objConstantecampos As New ClsConstantesCampos
            ConstanteAsociada = objConstantecampos.C_TIPOREP

        End Get
    End Property

    ''' <summary>
    ''' Every named property follows the same pattern: it passes a string literal identical to its
    ''' own name to CampoPorNombre. Nothing is cached, so each read repeats the lookup. Renaming a
    ''' property does not change the key it looks up, so the literal has to be kept as it is unless
    ''' the base's field names change too.
    ''' </summary>
    Public ReadOnly Property PodCaducidad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodCaducidad
        Get
            ' Assigning to the property name sets the getter's return value, which in VB works the
            ' same as Return.
            PodCaducidad = CampoPorNombre("PodCaducidad")
        End Get
    End Property

    Public ReadOnly Property PodCargo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodCargo
        Get
            PodCargo = CampoPorNombre("PodCargo")
        End Get
    End Property

    Public ReadOnly Property PodDniRepresentado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodDniRepresentado
        Get
            PodDniRepresentado = CampoPorNombre("PodDniRepresentado")
        End Get
    End Property

    Public ReadOnly Property PodDniRepresentante() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodDniRepresentante
        Get
            PodDniRepresentante = CampoPorNombre("PodDniRepresentante")
        End Get
    End Property

    Public ReadOnly Property PodDomicilioEspecial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodDomicilioEspecial
        Get
            PodDomicilioEspecial = CampoPorNombre("PodDomicilioEspecial")
        End Get
    End Property

    Public ReadOnly Property PodFacultades() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFacultades
        Get
            PodFacultades = CampoPorNombre("PodFacultades")
        End Get
    End Property
    ''' <summary>
    ''' The PodFalcultad_ properties come in pairs: a base name and the same name with a _Limite
    ''' suffix. Each member of a pair is a separate lookup, and nothing here ties the two values
    ''' together or checks one against the other.
    ''' </summary>
    Public ReadOnly Property PodFalcultad_Avales() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Avales
        Get
            PodFalcultad_Avales = CampoPorNombre("PodFalcultad_Avales")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Avales_Limite() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Avales_Limite
        Get
            PodFalcultad_Avales_Limite = CampoPorNombre("PodFalcultad_Avales_Limite")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_AvalesTerceros() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_AvalesTerceros
        Get
            PodFalcultad_AvalesTerceros = CampoPorNombre("PodFalcultad_AvalesTerceros")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_AvalesTerceros_Limite
        Get
            PodFalcultad_AvalesTerceros_Limite = CampoPorNombre("PodFalcultad_AvalesTerceros_Limite")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Contratos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Contratos
        Get
            PodFalcultad_Contratos = CampoPorNombre("PodFalcultad_Contratos")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Contratos_Limite() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Contratos_Limite
        Get
            PodFalcultad_Contratos_Limite = CampoPorNombre("PodFalcultad_Contratos_Limite")
        End Get
    End Property
    ''' <summary>
    ''' This pair and the ones that follow use the same two-lookup pattern, so reading both halves
    ''' costs two calls into the base.
    ''' </summary>
    Public ReadOnly Property PodFalcultad_Creditos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Creditos
        Get
            PodFalcultad_Creditos = CampoPorNombre("PodFalcultad_Creditos")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Creditos_Limite() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Creditos_Limite
        Get
            PodFalcultad_Creditos_Limite = CampoPorNombre("PodFalcultad_Creditos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Letras() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Letras
        Get
            PodFalcultad_Letras = CampoPorNombre("PodFalcultad_Letras")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_Letras_Limite() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Letras_Limite
        Get
            PodFalcultad_Letras_Limite = CampoPorNombre("PodFalcultad_Letras_Limite")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_OperarBancos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_OperarBancos
        Get
            PodFalcultad_OperarBancos = CampoPorNombre("PodFalcultad_OperarBancos")
        End Get
    End Property

    Public ReadOnly Property PodFalcultad_OperarBancos_Limite() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_OperarBancos_Limite
        Get
            PodFalcultad_OperarBancos_Limite = CampoPorNombre("PodFalcultad_OperarBancos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Prestamos() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Prestamos
        Get
            PodFalcultad_Prestamos = CampoPorNombre("PodFalcultad_Prestamos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Prestamos_Limite() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFalcultad_Prestamos_Limite
        Get
            PodFalcultad_Prestamos_Limite = CampoPorNombre("PodFalcultad_Prestamos_Limite")
        End Get
    End Property

    ''' <summary>
    ''' The field comes back as a ClsCampoTextos, the same as every other property. This class does
    ''' no date parsing or formatting; any such handling lies in the field object.
    ''' </summary>
    Public ReadOnly Property PodFecha() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodFecha
        Get
            PodFecha = CampoPorNombre("PodFecha")
        End Get
    End Property

    ''' <summary>
    ''' PodMunicipioEspecial, PodProvinciaEspecial and PodDomicilioEspecial are three independent
    ''' lookups. They are not grouped into a single object here.
    ''' </summary>
    Public ReadOnly Property PodMunicipioEspecial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodMunicipioEspecial
        Get
            PodMunicipioEspecial = CampoPorNombre("PodMunicipioEspecial")
        End Get
    End Property

    Public ReadOnly Property PodNotario() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodNotario
        Get
            PodNotario = CampoPorNombre("PodNotario")
        End Get
    End Property

    Public ReadOnly Property PodNotas() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodNotas
        Get
            PodNotas = CampoPorNombre("PodNotas")
        End Get
    End Property

    Public ReadOnly Property PodPoblacion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodPoblacion
        Get
            PodPoblacion = CampoPorNombre("PodPoblacion")
        End Get
    End Property

    Public ReadOnly Property PodPoder() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodPoder
        Get
            PodPoder = CampoPorNombre("PodPoder")
        End Get
    End Property

    Public ReadOnly Property PodProtocolo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodProtocolo
        Get
            PodProtocolo = CampoPorNombre("PodProtocolo")
        End Get
    End Property

    Public ReadOnly Property PodProvinciaEspecial() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodProvinciaEspecial
        Get
            PodProvinciaEspecial = CampoPorNombre("PodProvinciaEspecial")
        End Get
    End Property

    Public ReadOnly Property PodRegistro() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegistro
        Get
            PodRegistro = CampoPorNombre("PodRegistro")
        End Get
    End Property
    ''' <summary>
    ''' The PodRegMercantil_ properties share a prefix but are still fetched one by one. A caller
    ''' that needs the whole set makes eight separate calls to CampoPorNombre.
    ''' </summary>
    Public ReadOnly Property PodRegMercantil_Fecha() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_Fecha
        Get
            PodRegMercantil_Fecha = CampoPorNombre("PodRegMercantil_Fecha")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Folio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_Folio
        Get
            PodRegMercantil_Folio = CampoPorNombre("PodRegMercantil_Folio")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_General() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_General
        Get
            PodRegMercantil_General = CampoPorNombre("PodRegMercantil_General")
        End Get
    End Property

    Public ReadOnly Property PodRegMercantil_Hoja() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_Hoja
        Get
            PodRegMercantil_Hoja = CampoPorNombre("PodRegMercantil_Hoja")
        End Get
    End Property

    Public ReadOnly Property PodRegMercantil_Inscripcion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_Inscripcion
        Get
            PodRegMercantil_Inscripcion = CampoPorNombre("PodRegMercantil_Inscripcion")
        End Get
    End Property

    Public ReadOnly Property PodRegMercantil_Lugar() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_Lugar
        Get
            PodRegMercantil_Lugar = CampoPorNombre("PodRegMercantil_Lugar")
        End Get
    End Property

    Public ReadOnly Property PodRegMercantil_Seccion() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_Seccion
        Get
            PodRegMercantil_Seccion = CampoPorNombre("PodRegMercantil_Seccion")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Tomo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposRepresentantes.PodRegMercantil_Tomo
        Get
            PodRegMercantil_Tomo = CampoPorNombre("PodRegMercantil_Tomo")
        End Get
    End Property

    ''' <summary>
    ''' The enumerator comes from the base unchanged, so For Each over this object visits whatever
    ''' the base stores, in the base's order. That set may include fields that have no named
    ''' property here.
    ''' </summary>
    Public Overrides Function GetEnumerator() As IEnumerator Implements ISollaRa.Textos.ClsCamposTextos.GetEnumerator
        Return MyBase.GetEnumerator()

    End Function

End Class
End Namespace

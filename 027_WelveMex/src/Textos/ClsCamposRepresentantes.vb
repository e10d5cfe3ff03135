' Gives the power-of-attorney field set typed, named properties and publishes them on a COM
' interface together with the shared collection members. Every field property passes a fixed name
' string to Me.CampoPorNombre. That call reaches this class's override, which only calls the base
' lookup, so each read goes from the property to the override to ClsCamposTextos. The count, id
' lookup, enumerator and save-mode flag are forwarded unchanged in the same way. The class keeps
' no state of its own, so the base constructor with en and ini is the only setup it needs.
Imports System.Runtime.InteropServices


Namespace Textos
''' <summary>
''' Field set for powers of attorney. Storage and lookup live in ClsCamposTextos; this class names
''' the fields and exposes them through its COM interface.
''' </summary>
<ComClass(ClsCamposRepresentantes.ClassId, ClsCamposRepresentantes.InterfaceId, ClsCamposRepresentantes.EventsId)> _
Public Class ClsCamposRepresentantes : Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposRepresentantes


#Region " Guid de COM "
    ''' <summary>
    ''' The three GUIDs feed the ComClass attribute as the class, interface and events identifiers.
    ''' COM clients registered against them bind by these exact values, so editing any one of them
    ''' makes this a different COM type for those clients.
    ''' </summary>
    Public Const ClassId As String = "207B457D-FAB3-4028-A4B7-8D74ED09DD16"
    Public Const InterfaceId As String = "4397A5B4-A1C7-46DE-BBC1-9CCEF3DB2854"
    Public Const EventsId As String = "4F082BF6-0519-4455-A43C-0EE5B878150B"
#End Region

    ''' <summary>
    ''' Hands en and ini straight to the base constructor with no checks here, so whatever the base
    ''' does with a null argument also applies to this class.
    ''' </summary>
    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub

#Region " Properties "

    ''' <summary>
    ''' Shadows hides the base property so this one can carry the Implements clause for this
    ''' interface. Both the getter and the setter go to the base value, so each instance still has a
    ''' single flag no matter which reference type the caller uses.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente() As Boolean Implements IWelveMex.Textos.ClsCamposRepresentantes.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            MyBase.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    ''' <summary>
    ''' Overriding lets the interface member attach to the lookup while its behaviour stays that of
    ''' the base. The field properties below call Me.CampoPorNombre, so a further override in a
    ''' subclass would change what every named field returns.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The id is a Short, so a caller can pass only values from -32768 to 32767. Whether a given id
    ''' exists is decided by the base lookup.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    ''' <summary>
    ''' Returns the base count unchanged. The named properties in this class only look up entries by
    ''' name, so declaring or removing one of them does not change this number.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposRepresentantes.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' A new ClsConstantesCampos is created on every read only to fetch C_TIPOREP. Apart from the
    ''' field properties, this is the one member whose body differs from its counterparts in
    ''' ClsCamposSociedades and ClsCamposTestamentos, which return C_TIPOSOC and C_TIPOTES.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposRepresentantes.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPOREP
        End Get
    End Property

#Region " Campos "

    ''' <summary>
    ''' Every field property repeats one pattern: it looks up a literal name on each read, and this
    ''' class does no caching. The property name and the string are separate, so renaming the
    ''' property leaves the lookup alone, while editing the string changes which field is fetched.
    ''' </summary>
    Public ReadOnly Property PodCaducidad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodCaducidad
        Get
            Return Me.CampoPorNombre("PodCaducidad")
        End Get
    End Property
    Public ReadOnly Property PodCargo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodCargo
        Get
            Return Me.CampoPorNombre("PodCargo")
        End Get
    End Property
    Public ReadOnly Property PodDniRepresentado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodDniRepresentado
        Get
            Return Me.CampoPorNombre("PodDniRepresentado")
        End Get
    End Property
    Public ReadOnly Property PodDniRepresentante() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodDniRepresentante
        Get
            Return Me.CampoPorNombre("PodDniRepresentante")
        End Get
    End Property
    Public ReadOnly Property PodDomicilioEspecial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodDomicilioEspecial
        Get
            Return Me.CampoPorNombre("PodDomicilioEspecial")
        End Get
    End Property

    ''' <summary>
    ''' PodFacultades is looked up under its own name and is separate from the Falcultad entries
    ''' that follow. Reading one does not read or combine any of the others.
    ''' </summary>
    Public ReadOnly Property PodFacultades() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFacultades
        Get
            Return Me.CampoPorNombre("PodFacultades")
        End Get
    End Property
    ''' <summary>
    ''' The Falcultad properties come in pairs, a base name and the same name with _Limite added.
    ''' Each half of a pair is fetched as an independent field, and nothing in this class ties a
    ''' value to its limit.
    ''' </summary>
    Public ReadOnly Property PodFalcultad_Avales() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Avales
        Get
            Return Me.CampoPorNombre("PodFalcultad_Avales")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Avales_Limite() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Avales_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Avales_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_AvalesTerceros() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_AvalesTerceros
        Get
            Return Me.CampoPorNombre("PodFalcultad_AvalesTerceros")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_AvalesTerceros_Limite() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_AvalesTerceros_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_AvalesTerceros_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Contratos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Contratos
        Get
            Return Me.CampoPorNombre("PodFalcultad_Contratos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Contratos_Limite() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Contratos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Contratos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Creditos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Creditos
        Get
            Return Me.CampoPorNombre("PodFalcultad_Creditos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Creditos_Limite() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Creditos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Creditos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Letras() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Letras
        Get
            Return Me.CampoPorNombre("PodFalcultad_Letras")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Letras_Limite() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Letras_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Letras_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_OperarBancos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_OperarBancos
        Get
            Return Me.CampoPorNombre("PodFalcultad_OperarBancos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_OperarBancos_Limite() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_OperarBancos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_OperarBancos_Limite")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Prestamos() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Prestamos
        Get
            Return Me.CampoPorNombre("PodFalcultad_Prestamos")
        End Get
    End Property
    Public ReadOnly Property PodFalcultad_Prestamos_Limite() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFalcultad_Prestamos_Limite
        Get
            Return Me.CampoPorNombre("PodFalcultad_Prestamos_Limite")
        End Get
    End Property
    ''' <summary>
    ''' PodFecha returns the field object as the base stores it. No date parsing or formatting
    ''' happens in this class.
    ''' </summary>
    Public ReadOnly Property PodFecha() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodFecha
        Get
            Return Me.CampoPorNombre("PodFecha")
        End Get
    End Property
    Public ReadOnly Property PodMunicipioEspecial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodMunicipioEspecial
        Get
            Return Me.CampoPorNombre("PodMunicipioEspecial")
        End Get
    End Property
    Public ReadOnly Property PodNotario() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodNotario
        Get
            Return Me.CampoPorNombre("PodNotario")
        End Get
    End Property
    Public ReadOnly Property PodNotas() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodNotas
        Get
            Return Me.CampoPorNombre("PodNotas")
        End Get
    End Property
    Public ReadOnly Property PodPoblacion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodPoblacion
        Get
            Return Me.CampoPorNombre("PodPoblacion")
        End Get
    End Property
    Public ReadOnly Property PodPoder() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodPoder
        Get
            Return Me.CampoPorNombre("PodPoder")
        End Get
    End Property
    Public ReadOnly Property PodProtocolo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodProtocolo
        Get
            Return Me.CampoPorNombre("PodProtocolo")
        End Get
    End Property
    Public ReadOnly Property PodProvinciaEspecial() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodProvinciaEspecial
        Get
            Return Me.CampoPorNombre("PodProvinciaEspecial")
        End Get
    End Property
    Public ReadOnly Property PodRegistro() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegistro
        Get
            Return Me.CampoPorNombre("PodRegistro")
        End Get
    End Property
    ''' <summary>
    ''' The PodRegMercantil_ properties are separate fields that only share a prefix. Each one is
    ''' fetched on its own, and this class does not check that they are filled in together.
    ''' </summary>
    Public ReadOnly Property PodRegMercantil_Fecha() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_Fecha
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Fecha")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Folio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_Folio
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Folio")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_General() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_General
        Get
            Return Me.CampoPorNombre("PodRegMercantil_General")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Hoja() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_Hoja
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Hoja")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Inscripcion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_Inscripcion
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Inscripcion")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Lugar() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_Lugar
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Lugar")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Seccion() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_Seccion
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Seccion")
        End Get
    End Property
    Public ReadOnly Property PodRegMercantil_Tomo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposRepresentantes.PodRegMercantil_Tomo
        Get
            Return Me.CampoPorNombre("PodRegMercantil_Tomo")
        End Get
    End Property
#End Region

#End Region

#Region " Metodos "
    ''' <summary>
    ''' Shadows re-declares the enumerator so the interface's GetEnumerator maps onto it. A caller
    ''' holding a ClsCamposTextos reference reaches the base method directly, and this override
    ''' returns the same base enumerator anyway.
    ''' </summary>
    Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposRepresentantes.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function

#End Region




End Class

End Namespace

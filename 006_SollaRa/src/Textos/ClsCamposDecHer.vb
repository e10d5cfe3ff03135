' Offers COM clients the ClsCamposTextos field collection for the text kind given by
' ClsConstantesCampos.C_TIPOHER. The constructor hands the link and the ini reader to the base
' class, and the base class holds every piece of state. The lookup-by-name, lookup-by-id, count
' and enumeration members override the base only to forward to it, mainly so the interface can be
' bound to them. Every DH-prefixed property resolves a single field by calling CampoPorNombre with
' its own name as a literal key, so accessing a property always performs a fresh lookup.
Imports SollaRa.Textos
Imports ISollaRa.Textos
Imports IBelneTro

Namespace Textos
''' <summary>
''' ComClassAttribute takes the class, interface and events GUIDs in that order; COM registrations
''' depend on them staying fixed.
''' </summary>
<ComClass("DEEFF3BD-ED43-4419-8D3E-CD6180C01E6E", "BA8EEB45-AAAE-4A02-89F6-9A718E3DF014", "A421CEED-3B2A-4BA0-8C6C-D8EC41F32027")> _
Public Class ClsCamposDecHer
    Inherits ClsCamposTextos
    Implements ISollaRa.Textos.ClsCamposDecHer

    ''' <summary>
    ''' Constructor de la colección de Campos de Decheras
    ''' </summary>
    ''' <param name="en">clase de enlace de notarnet del cual cuelga el enlace de Bases de Notarnet</param>
    ''' <param name="iniDecHer">ClsIni usado internamente pa leer</param>
    Sub New(en As ClsEnlaceLorvivex, iniDecHer As ClsIni)
        ' The base constructor receives both arguments as they are; this class adds no fields of
        ' its own.
        MyBase.New(en, iniDecHer)
    End Sub


#Region "CONSTANTES - PROPIEDADES"

    ''' <summary>
    ''' Pure delegation kept so that ClsCamposDecHer.CampoPorNombre on the interface resolves to the
    ''' base lookup; every DH property below depends on it.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The id parameter is a Short, so a caller holding an Integer must narrow it, and values
    ''' outside -32768 to 32767 never reach the base lookup.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    ''' <summary>
    ''' Differs from the sibling collections only in the constant it fetches, C_TIPOHER here; each
    ''' read creates a new ClsConstantesCampos.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOHER
        End Get
    End Property

    ''' <summary>
    ''' The key string is identical to the property name, DH prefix included; it must match a field
    ''' name known to the base collection or the lookup cannot find it.
    ''' </summary>
    Public ReadOnly Property DHConyuge() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHConyuge
        Get
            Return CampoPorNombre("DHConyuge")
        End Get
    End Property

    Public ReadOnly Property DHEdad() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHEdad
        Get
            Return CampoPorNombre("DHEdad")
        End Get

    End Property
    Public ReadOnly Property DHEstado() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHEstado
        Get
            Return CampoPorNombre("DHEstado")
        End Get
    End Property

    ''' <summary>
    ''' The Aut keys form a group made up of DHFechaAut, DHLugarAut, DHMuniAut and DHProvAut; this
    ''' group has no Pais member, unlike the Fac and Nac groups.
    ''' </summary>
    Public ReadOnly Property DHFechaAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHFechaAut
        Get
            Return CampoPorNombre("DHFechaAut")
        End Get
    End Property
    ''' <summary>
    ''' The Fac group is DHFechaFac, DHLugarFac, DHPaisFac and DHProvFac, with no Muni key, so it
    ''' has a different shape from the Aut and Nac groups.
    ''' </summary>
    Public ReadOnly Property DHFechaFac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHFechaFac
        Get
            Return CampoPorNombre("DHFechaFac")
        End Get
    End Property

    ''' <summary>
    ''' The Nac group is the only one here with all five suffixes in use: DHFechaNac, DHLugarNac,
    ''' DHMuniNac, DHPaisNac and DHProvNac.
    ''' </summary>
    Public ReadOnly Property DHFechaNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHFechaNac
        Get
            Return CampoPorNombre("DHFechaNac")
        End Get
    End Property
    Public ReadOnly Property DHLugarAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHLugarAut
        Get
            Return CampoPorNombre("DHLugarAut")
        End Get
    End Property

    Public ReadOnly Property DHLugarFac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHLugarFac
        Get
            Return CampoPorNombre("DHLugarFac")
        End Get
    End Property

    Public ReadOnly Property DHLugarNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHLugarNac
        Get
            Return CampoPorNombre("DHLugarNac")
        End Get
    End Property
    Public ReadOnly Property DHMadre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHMadre
        Get
            Return CampoPorNombre("DHMadre")
        End Get
    End Property

    Public ReadOnly Property DHMuniAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHMuniAut
        Get
            Return CampoPorNombre("DHMuniAut")
        End Get
    End Property
    Public ReadOnly Property DHMuniNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHMuniNac
        Get
            Return CampoPorNombre("DHMuniNac")
        End Get
    End Property

    ''' <summary>
    ''' Although the name suggests a number, the result is a field object like every other accessor;
    ''' any conversion is left to the caller.
    ''' </summary>
    Public ReadOnly Property DHNumeroPartes() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHNumeroPartes
        Get
            Return CampoPorNombre("DHNumeroPartes")
        End Get
    End Property
    Public ReadOnly Property DHObservaciones() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHObservaciones
        Get
            Return CampoPorNombre("DHObservaciones")
        End Get
    End Property

    Public ReadOnly Property DHPadre() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHPadre
        Get
            Return CampoPorNombre("DHPadre")
        End Get
    End Property

    Public ReadOnly Property DHPaisFac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHPaisFac
        Get
            Return CampoPorNombre("DHPaisFac")
        End Get

    End Property
    Public ReadOnly Property DHPaisNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHPaisNac
        Get
            Return CampoPorNombre("DHPaisNac")
        End Get
    End Property
    Public ReadOnly Property DHProvAut() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHProvAut
        Get
            Return CampoPorNombre("DHProvAut")
        End Get
    End Property
    Public ReadOnly Property DHProvFac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHProvFac
        Get
            Return CampoPorNombre("DHProvFac")
        End Get
    End Property

    Public ReadOnly Property DHProvNac() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHProvNac
        Get
            Return CampoPorNombre("DHProvNac")
        End Get
    End Property


    Public ReadOnly Property DHSexo() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHSexo
        Get
            Return CampoPorNombre("DHSexo")
        End Get
    End Property

    ''' <summary>
    ''' DHUltimoDomicilio, DHUltimoDomicilioPais and DHUltimoDomicilioProv are three separate keys;
    ''' reading one of them does not fetch the others.
    ''' </summary>
    Public ReadOnly Property DHUltimoDomicilio() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHUltimoDomicilio
        Get
            Return CampoPorNombre("DHUltimoDomicilio")
        End Get

    End Property

    Public ReadOnly Property DHUltimoDomicilioPais() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHUltimoDomicilioPais
        Get
            Return CampoPorNombre("DHUltimoDomicilioPais")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioProv() As ISollaRa.Textos.ClsCampoTextos Implements ISollaRa.Textos.ClsCamposDecHer.DHUltimoDomicilioProv
        Get
            Return CampoPorNombre("DHUltimoDomicilioProv")
        End Get

    End Property

#End Region

#Region "METODOS"
    ''' <summary>
    ''' Forwards to the base enumerator so ClsCamposDecHer.GetEnumerator on the interface is backed;
    ''' the contents come from ClsCamposTextos.
    ''' </summary>
    Public Overloads Overrides Function GetEnumerator() As System.Collections.IEnumerator Implements ISollaRa.Textos.ClsCamposDecHer.GetEnumerator
        Return MyBase.GetEnumerator()
    End Function
#End Region

End Class
End Namespace

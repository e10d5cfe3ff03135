' Exposes to COM the text fields of another document kind on top of ClsCamposTextos, adding only a
' fixed list of named field accessors. Construction, lookup by name or id, the field count, the
' save setting and enumeration are all forwarded to base members, so the base holds every piece of
' state. Each field property passes its own literal name to CampoPorNombre, which this class
' overrides only to bind it to the interface. ConstanteAsociada returns C_TIPOHER, read from a
' fresh ClsConstantesCampos.
Imports System.Runtime.InteropServices
Imports IBelneTro
Imports IWelveMex

Namespace Textos
<ComClass(ClsCamposDecHer.ClassId, ClsCamposDecHer.InterfaceId, ClsCamposDecHer.EventsId)> Public Class ClsCamposDecHer
    Inherits ClsCamposTextos
    Implements IWelveMex.Textos.ClsCamposDecHer

#Region "COM GUIDs"
    ''' <summary>
    ''' These constants are the GUIDs the ComClass attribute uses for the class, its interface and
    ''' its events. They must stay distinct from the sibling classes' GUIDs and unchanged, or
    ''' registered COM clients stop finding this class.
    ''' </summary>
    Public Const ClassId As String = "FE772409-5F0E-445B-A39B-4B853C008739"
    Public Const InterfaceId As String = "ADFE0FBE-CFBC-4F9C-BA94-99DCF4D17A24"
    Public Const EventsId As String = "8BDF3D3B-E05C-43B8-8D70-DF17008F6DD9"
#End Region

    ''' =====================================================================================================================================================
    ''' PROPIEDADES PUBLICAS
    ''' =====================================================================================================================================================

    Public Sub New(ByVal en As ClsEnlaceNotarnet, ByVal iniDecHer As ClsIni)
        ' en and iniDecHer go to the base constructor untouched; nothing else is set up here.
        MyBase.New(en, iniDecHer)
    End Sub


    ''' <summary>
    ''' Implements the interface's GuardarCambiosInmediatamente.
    ''' Reads and writes go straight to the base property, so there is one shared value and no copy
    ''' here.
    ''' </summary>
    Public Shadows Property GuardarCambiosInmediatamente1() As Boolean Implements IWelveMex.Textos.ClsCamposDecHer.GuardarCambiosInmediatamente
        Get
            ' COM clients reach this through the interface name GuardarCambiosInmediatamente. .NET
            ' code holding a ClsCamposDecHer sees it as GuardarCambiosInmediatamente1 beside the
            ' inherited GuardarCambiosInmediatamente, and both names read the same base value.
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal Value As Boolean)
            MyBase.GuardarCambiosInmediatamente = Value
        End Set
    End Property

    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.CampoPorNombre
        Get
            ' Because this is an override, base code calling CampoPorNombre also lands here and
            ' then goes straight back to MyBase, so the result is the same whichever side makes
            ' the call.
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.CampoPorId
        Get
            ' Id lookup and the count are the base's. The id is a Short, so it is limited to
            ' -32768 through 32767 no matter what the count is.
            Return MyBase.CampoPorId(id)
        End Get
    End Property
    Public Overrides ReadOnly Property NumeroCampos() As Integer Implements IWelveMex.Textos.ClsCamposDecHer.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property
    Public Overrides ReadOnly Property ConstanteAsociada() As String Implements IWelveMex.Textos.ClsCamposDecHer.ConstanteAsociada
        Get
            ' A new ClsConstantesCampos is built on each read just to return C_TIPOHER. Being an
            ' override, base code reading ConstanteAsociada also gets this value.
            Return New ClsConstantesCampos().C_TIPOHER
        End Get
    End Property

#Region "PROPIEDADES CAMPO"

    ''' <summary>
    ''' Every field property is a fixed-name call to CampoPorNombre. Only the string literal takes
    ''' part in the lookup, so it must be kept in step with the name the base uses.
    ''' </summary>
    Public ReadOnly Property DHConyuge() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHConyuge
        Get
            Return CampoPorNombre("DHConyuge")
        End Get
    End Property

    ''' <summary>
    ''' DHEdad is resolved by name like the rest; nothing in this class derives it from DHFechaNac.
    ''' </summary>
    Public ReadOnly Property DHEdad() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHEdad
        Get
            Return CampoPorNombre("DHEdad")
        End Get
    End Property

    Public ReadOnly Property DHEstado() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHEstado
        Get
            Return CampoPorNombre("DHEstado")
        End Get
    End Property

    Public ReadOnly Property DHFechaAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHFechaAut
        Get
            ' Nothing is cached: every read of a field property repeats the base lookup and
            ' returns whatever the base gives at that moment.
            Return CampoPorNombre("DHFechaAut")
        End Get
    End Property

    Public ReadOnly Property DHFechaFac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHFechaFac
        Get
            Return CampoPorNombre("DHFechaFac")
        End Get
    End Property

    Public ReadOnly Property DHFechaNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHFechaNac
        Get
            Return CampoPorNombre("DHFechaNac")
        End Get
    End Property

    Public ReadOnly Property DHLugarAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHLugarAut
        Get
            Return CampoPorNombre("DHLugarAut")
        End Get
    End Property

    Public ReadOnly Property DHLugarFac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHLugarFac
        Get
            Return CampoPorNombre("DHLugarFac")
        End Get
    End Property

    Public ReadOnly Property DHLugarNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHLugarNac
        Get
            Return CampoPorNombre("DHLugarNac")
        End Get
    End Property

    Public ReadOnly Property DHMadre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHMadre
        Get
            Return CampoPorNombre("DHMadre")
        End Get
    End Property

    Public ReadOnly Property DHMuniAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHMuniAut
        Get
            Return CampoPorNombre("DHMuniAut")
        End Get
    End Property

    Public ReadOnly Property DHMuniNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHMuniNac
        Get
            Return CampoPorNombre("DHMuniNac")
        End Get
    End Property

    ''' <summary>
    ''' Returns the field object typed ClsCampoTextos, not a number, and the class never reads its
    ''' content.
    ''' </summary>
    Public ReadOnly Property DHNumeroPartes() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHNumeroPartes
        Get
            Return CampoPorNombre("DHNumeroPartes")
        End Get
    End Property

    Public ReadOnly Property DHObservaciones() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHObservaciones
        Get
            Return CampoPorNombre("DHObservaciones")
        End Get
    End Property

    Public ReadOnly Property DHPadre() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHPadre
        Get
            Return CampoPorNombre("DHPadre")
        End Get
    End Property

    Public ReadOnly Property DHPaisFac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHPaisFac
        Get
            Return CampoPorNombre("DHPaisFac")
        End Get
    End Property

    Public ReadOnly Property DHPaisNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHPaisNac
        Get
            Return CampoPorNombre("DHPaisNac")
        End Get
    End Property

    Public ReadOnly Property DHProvAut() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHProvAut
        Get
            Return CampoPorNombre("DHProvAut")
        End Get
    End Property

    Public ReadOnly Property DHProvFac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHProvFac
        Get
            Return CampoPorNombre("DHProvFac")
        End Get
    End Property

    Public ReadOnly Property DHProvNac() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHProvNac
        Get
            Return CampoPorNombre("DHProvNac")
        End Get
    End Property

    Public ReadOnly Property DHSexo() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHSexo
        Get
            Return CampoPorNombre("DHSexo")
        End Get
    End Property

    ''' <summary>
    ''' DHUltimoDomicilio, DHUltimoDomicilioPais and DHUltimoDomicilioProv are three separate names;
    ''' reading one does not combine or fetch the others here.
    ''' </summary>
    Public ReadOnly Property DHUltimoDomicilio() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHUltimoDomicilio
        Get
            Return CampoPorNombre("DHUltimoDomicilio")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioPais() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHUltimoDomicilioPais
        Get
            Return CampoPorNombre("DHUltimoDomicilioPais")
        End Get
    End Property

    Public ReadOnly Property DHUltimoDomicilioProv() As IWelveMex.Textos.ClsCampoTextos Implements IWelveMex.Textos.ClsCamposDecHer.DHUltimoDomicilioProv
        Get
            Return CampoPorNombre("DHUltimoDomicilioProv")
        End Get
    End Property

#End Region
    ''' =====================================================================================================================================================
    ''' FUNCIONES PUBLICAS
    ''' =====================================================================================================================================================

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IWelveMex.Textos.ClsCamposDecHer.GetEnumerator
        ' Enumeration is the base's unchanged, so the named properties above add nothing to the
        ' items it yields.
        Return MyBase.GetEnumerator
    End Function

End Class
End Namespace

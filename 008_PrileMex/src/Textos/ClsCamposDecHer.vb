Imports PrileMex.Textos

Namespace Textos
''' <summary>
''' The fields of ICamposDecHer: each property is the field of that name in its field file.
''' </summary>
<Microsoft.VisualBasic.ComClass("525E5B08-A2DA-4F52-9F61-5011721F09C9", "BF31BEC8-45BD-47C2-A553-0160F33297BA", "A8113D00-2AE2-4C3F-8894-0BAD8071527B")> _
Public Class ClsCamposDecHer
    Inherits ClsCamposTextos
    Implements IPrileMex.Textos.ICamposDecHer

    Public Overloads Overrides Property GuardarCambiosInmediatamente() As Boolean Implements IPrileMex.Textos.ICamposTextos.GuardarCambiosInmediatamente, IPrileMex.Textos.ICamposDecHer.GuardarCambiosInmediatamente
        Get
            Return MyBase.GuardarCambiosInmediatamente
        End Get
        Set(ByVal value As Boolean)
            MyBase.GuardarCambiosInmediatamente = value
        End Set
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorNombre, IPrileMex.Textos.ICamposDecHer.CampoPorNombre
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property CampoPorId(ByVal id As Short) As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposTextos.CampoPorId, IPrileMex.Textos.ICamposDecHer.CampoPorId
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property NumeroCampos() As Integer Implements IPrileMex.Textos.ICamposTextos.NumeroCampos, IPrileMex.Textos.ICamposDecHer.NumeroCampos
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property ConstanteAsociada() As String Implements IPrileMex.Textos.ICamposTextos.ConstanteAsociada, IPrileMex.Textos.ICamposDecHer.ConstanteAsociada
        Get
            Return New ClsConstantesCampos().C_TIPOHER
        End Get
    End Property

    Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements IPrileMex.Textos.ICamposDecHer.GetEnumerator
        Return MyBase.GetEnumerator
    End Function

    ReadOnly Property DHConyuge() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHConyuge
        Get
            Return Me.CampoPorNombre("DHConyuge")
        End Get
    End Property

    ReadOnly Property DHEdad() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHEdad
        Get
            Return Me.CampoPorNombre("DHEdad")
        End Get
    End Property

    ReadOnly Property DHEstado() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHEstado
        Get
            Return Me.CampoPorNombre("DHEstado")
        End Get
    End Property

    ReadOnly Property DHFechaAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHFechaAut
        Get
            Return Me.CampoPorNombre("DHFechaAut")
        End Get
    End Property

    ReadOnly Property DHFechaFac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHFechaFac
        Get
            Return Me.CampoPorNombre("DHFechaFac")
        End Get
    End Property

    ReadOnly Property DHFechaNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHFechaNac
        Get
            Return Me.CampoPorNombre("DHFechaNac")
        End Get
    End Property

    ReadOnly Property DHLugarAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHLugarAut
        Get
            Return Me.CampoPorNombre("DHLugarAut")
        End Get
    End Property

    ReadOnly Property DHLugarFac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHLugarFac
        Get
            Return Me.CampoPorNombre("DHLugarFac")
        End Get
    End Property

    ReadOnly Property DHLugarNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHLugarNac
        Get
            Return Me.CampoPorNombre("DHLugarNac")
        End Get
    End Property

    ReadOnly Property DHMadre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHMadre
        Get
            Return Me.CampoPorNombre("DHMadre")
        End Get
    End Property

    ReadOnly Property DHMuniAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHMuniAut
        Get
            Return Me.CampoPorNombre("DHMuniAut")
        End Get
    End Property

    ReadOnly Property DHMuniNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHMuniNac
        Get
            Return Me.CampoPorNombre("DHMuniNac")
        End Get
    End Property

    ReadOnly Property DHNumeroPartes() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHNumeroPartes
        Get
            Return Me.CampoPorNombre("DHNumeroPartes")
        End Get
    End Property

    ReadOnly Property DHObservaciones() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHObservaciones
        Get
            Return Me.CampoPorNombre("DHObservaciones")
        End Get
    End Property

    ReadOnly Property DHPadre() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHPadre
        Get
            Return Me.CampoPorNombre("DHPadre")
        End Get
    End Property

    ReadOnly Property DHPaisFac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHPaisFac
        Get
            Return Me.CampoPorNombre("DHPaisFac")
        End Get
    End Property

    ReadOnly Property DHPaisNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHPaisNac
        Get
            Return Me.CampoPorNombre("DHPaisNac")
        End Get
    End Property

    ReadOnly Property DHProvAut() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHProvAut
        Get
            Return Me.CampoPorNombre("DHProvAut")
        End Get
    End Property

    ReadOnly Property DHProvFac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHProvFac
        Get
            Return Me.CampoPorNombre("DHProvFac")
        End Get
    End Property

    ReadOnly Property DHProvNac() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHProvNac
        Get
            Return Me.CampoPorNombre("DHProvNac")
        End Get
    End Property

    ReadOnly Property DHSexo() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHSexo
        Get
            Return Me.CampoPorNombre("DHSexo")
        End Get
    End Property

    ReadOnly Property DHUltimoDomicilio() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHUltimoDomicilio
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilio")
        End Get
    End Property

    ReadOnly Property DHUltimoDomicilioPais() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHUltimoDomicilioPais
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilioPais")
        End Get
    End Property

    ReadOnly Property DHUltimoDomicilioProv() As IPrileMex.Textos.ICampoTextos Implements IPrileMex.Textos.ICamposDecHer.DHUltimoDomicilioProv
        Get
            Return Me.CampoPorNombre("DHUltimoDomicilioProv")
        End Get
    End Property

    Public Sub New(ByVal en As PrileMex.ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni)
        MyBase.New(en, ini)
    End Sub
End Class
End Namespace

' Declares the company field set on top of ICamposTextos: the shared members are re-declared with
' Shadows, and twenty-three read-only Soc_ properties each return one ICampoTextos. The Guid
' attribute fixes the COM identity of this interface, so member order matters to early-bound COM
' clients.
Imports IBelneTro
Imports IBelneTro.config.datacarga

Namespace Textos
<System.Runtime.InteropServices.Guid("CAD127C9-3E2A-4B4A-BF30-3E5E52D62B3D")> _
Public Interface ICamposSociedades
    Inherits ICamposTextos

    Shadows Property GuardarCambiosInmediatamente() As Boolean
    Shadows Default ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

    ReadOnly Property Soc_CapitalSocial() As ICampoTextos
    ReadOnly Property Soc_CNAE_Categoria_Codigo() As ICampoTextos
    ReadOnly Property Soc_CNAE_Categoria_Texto() As ICampoTextos
    ReadOnly Property Soc_CNAE_Codigo() As ICampoTextos
    ReadOnly Property Soc_CNAE_Texto() As ICampoTextos
    ''' <summary>
    ''' Eight Soc_Desembolso_ members, three of them under Entidad_, make up the largest prefix
    ''' group in this interface.
    ''' </summary>
    ReadOnly Property Soc_Desembolso_CCC() As ICampoTextos
    ReadOnly Property Soc_Desembolso_Certificador() As ICampoTextos
    ReadOnly Property Soc_Desembolso_Dinero() As ICampoTextos
    ReadOnly Property Soc_Desembolso_Entidad_CIF() As ICampoTextos
    ReadOnly Property Soc_Desembolso_Entidad_Codigo() As ICampoTextos
    ReadOnly Property Soc_Desembolso_Entidad_Nombre() As ICampoTextos
    ReadOnly Property Soc_Desembolso_FechaEjecucion() As ICampoTextos
    ReadOnly Property Soc_Desembolso_OtrosBienes() As ICampoTextos
    ReadOnly Property Soc_FechaInicioOpSociales() As ICampoTextos
    ReadOnly Property Soc_Participaciones_Numero() As ICampoTextos
    ReadOnly Property Soc_Participaciones_NumFinal() As ICampoTextos
    ReadOnly Property Soc_Participaciones_NumInicial() As ICampoTextos
    ''' <summary>
    ''' SistemaAdministracion and TipoAportacion each come as _Codigo, _Notas and _Texto, three
    ''' independent members whose agreement is left to the implementing class.
    ''' </summary>
    ReadOnly Property Soc_SistemaAdministracion_Codigo() As ICampoTextos
    ReadOnly Property Soc_SistemaAdministracion_Notas() As ICampoTextos
    ReadOnly Property Soc_SistemaAdministracion_Texto() As ICampoTextos
    ReadOnly Property Soc_TipoAportacion_Codigo() As ICampoTextos
    ReadOnly Property Soc_TipoAportacion_Notas() As ICampoTextos
    ReadOnly Property Soc_TipoAportacion_Texto() As ICampoTextos

End Interface
End Namespace

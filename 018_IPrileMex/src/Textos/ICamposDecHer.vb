' Typed view of the text fields for the declaration of heirs, built like the other ICampos
' interfaces: the ICamposTextos members repeated with Shadows, then one read-only ICampoTextos per
' field. The fields share suffix groups. Fecha, Lugar and Prov exist for Nac, Fac and Aut, next to
' family, sex and last-domicile fields.
Imports System.Runtime.InteropServices
Namespace Textos
''' <summary>
''' Interface para entrar al nivel de Campos con colecciones con los datos de cada campo
''' </summary>
<Guid("1DF790CA-FB07-47D6-815B-F0B32D342A62")> _
Public Interface ICamposDecHer
    Inherits ICamposTextos

    ''' <summary>
    ''' Shadows places these members in this interface's own COM layout, because COM clients do not
    ''' see the members of the inherited ICamposTextos.
    ''' </summary>
    Shadows Property GuardarCambiosInmediatamente() As Boolean
    ''' <summary>
    ''' As the Default member it allows decher("DHEdad"), which calls the same member as
    ''' decher.CampoPorNombre("DHEdad").
    ''' </summary>
    Default Shadows ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ICampoTextos
    Shadows ReadOnly Property CampoPorId(ByVal id As Short) As ICampoTextos
    Shadows ReadOnly Property NumeroCampos() As Integer
    Shadows ReadOnly Property ConstanteAsociada() As String
    ''' <summary>
    ''' Returns a non-generic IEnumerator, so For Each over the collection yields items typed as
    ''' Object.
    ''' </summary>
    Shadows Function GetEnumerator() As System.Collections.IEnumerator

#Region "Campo DHConyuge"
    ReadOnly Property DHConyuge() As ICampoTextos
#End Region

#Region "Campo DHEdad"
    ReadOnly Property DHEdad() As ICampoTextos
#End Region

#Region "Campo DHEstado"
    ReadOnly Property DHEstado() As ICampoTextos
#End Region

#Region "Campo DHFechaAut"
    ReadOnly Property DHFechaAut() As ICampoTextos
#End Region

#Region "Campo DHFechaFac"
    ''' <summary>
    ''' The Nac, Fac and Aut groups are not symmetric. There is no DHPaisAut and no DHMuniFac, so
    ''' only Nac has all five of Fecha, Lugar, Pais, Prov and Muni.
    ''' </summary>
    ReadOnly Property DHFechaFac() As ICampoTextos
#End Region

#Region "Campo DHFechaNac"
    ReadOnly Property DHFechaNac() As ICampoTextos
#End Region

#Region "Campo DHLugarAut"
    ReadOnly Property DHLugarAut() As ICampoTextos
#End Region

#Region "Campo DHLugarFac"
    ReadOnly Property DHLugarFac() As ICampoTextos
#End Region

#Region "Campo DHLugarNac"
    ReadOnly Property DHLugarNac() As ICampoTextos
#End Region

#Region "Campo DHMadre"
    ReadOnly Property DHMadre() As ICampoTextos
#End Region

#Region "Campo DHMuniAut"
    ReadOnly Property DHMuniAut() As ICampoTextos
#End Region

#Region "Campo DHMuniNac"
    ReadOnly Property DHMuniNac() As ICampoTextos
#End Region

#Region "Campo DHNumeroPartes"
    ReadOnly Property DHNumeroPartes() As ICampoTextos
#End Region

#Region "Campo DHObservaciones"
    ReadOnly Property DHObservaciones() As ICampoTextos
#End Region

#Region "Campo DHPadre"
    ReadOnly Property DHPadre() As ICampoTextos
#End Region

#Region "Campo DHPaisFac"
    ReadOnly Property DHPaisFac() As ICampoTextos
#End Region

#Region "Campo DHPaisNac"
    ReadOnly Property DHPaisNac() As ICampoTextos
#End Region

#Region "Campo DHProvAut"
    ReadOnly Property DHProvAut() As ICampoTextos
#End Region

#Region "Campo DHProvFac"
    ReadOnly Property DHProvFac() As ICampoTextos
#End Region

#Region "Campo DHProvNac"
    ReadOnly Property DHProvNac() As ICampoTextos
#End Region

#Region "Campo DHSexo"
    ReadOnly Property DHSexo() As ICampoTextos
#End Region

#Region "Campo DHUltimoDomicilio"
    ReadOnly Property DHUltimoDomicilio() As ICampoTextos
#End Region

#Region "Campo DHUltimoDomicilioPais"
    ReadOnly Property DHUltimoDomicilioPais() As ICampoTextos
#End Region

#Region "Campo DHUltimoDomicilioProv"
    ReadOnly Property DHUltimoDomicilioProv() As ICampoTextos
#End Region

End Interface
End Namespace
